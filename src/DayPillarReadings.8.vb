' Builds Chinese reading text for charts whose day pillar has the 辛 stem, covering the 辛丑, 辛卯, 辛巳,
' 辛未, 辛酉 and 辛亥 days, each paired with the twelve hour pillars from 戊子 to 己亥. BuildReadings reads
' pillar strings from FourPillarsChart and branch names from BaziChart and assigns to neither.
' Because every day-and-hour pair is distinct, at most one block matches on a call, as long as
' those strings hold steady. A matching block stores its full passage in PendingText, then appends
' to BaziChart.TextD only the short sentences whose month, year-and-month or luck-entry tests
' pass. TextD is only ever appended to here, so the caller must clear it between charts.
Partial Module DayPillarReadings

    ''' <summary>
    ''' Each block first compares PillarGanZhi(3) and PillarGanZhi(4) with a day-and-hour pair, then
    ''' runs its own independent If lines, so several sentences can be appended in order. All
    ''' conditions use And and Or rather than AndAlso and OrElse, so every operand is evaluated.
    ''' PillarNames indexes 2 and 4 and SplitCharacters rows 2 to 5 of column 2 must therefore exist
    ''' whenever a block is entered, even if an earlier operand is already false. When no pair
    ''' matches, neither PendingText nor TextD changes.
    ''' </summary>
    Public Sub BuildReadings()
        '十九.辛丑日生人
        '1.辛丑日戊子时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            ' The string pieces are joined with + across continued lines into one passage. The
            ' assignment replaces whatever PendingText held, unlike TextD, which only grows.
            PendingText = "辛丑日戊子时生，逢丑月生，是杂气财官，贵显。地支纯粹是丑字的，命主任儒职。" + _
                "地支纯粹是辰字的，行西方运，命主官至都宪。逢酉月生，行东方、北方运，贵显。" + _
                "忌庚寅月，碰上了，是刺面发配之命，凶险。碰上癸未月，受刑伤，逢癸丑月，破败、" + _
                "孤独、凶险。"
            ' The appended sentences use PillarNames(4) as the month branch. Here a 丑 month alone
            ' is enough; the year branch is not looked at.
            If BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "辛丑日戊子时生，逢丑月生，是杂气财官，贵显。"
            ' Both PillarNames(2) and PillarNames(4) must be 丑. A chart with year 丑 and month 丑
            ' therefore receives this sentence after the one above, because the month test has
            ' also passed.
            If BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "辛丑日戊子时生，年月支都是丑，命主可任文职官员。"
            ' Three things must hold: the year branch is 辰, the month branch is 辰, and at least
            ' one of SplitCharacters(2,2) through SplitCharacters(5,2) equals 酉. For example, year
            ' 辰, month 辰 and row 4 column 2 equal to 酉 appends the sentence. The same branches
            ' with no 酉 in those four entries append nothing.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "辛丑日戊子时生，年月支都是辰，行西方运，命主官运不错。"
            ' A 酉 month passes only if one of the four luck entries in column 2 is 丑. The test
            ' asks for any of the four, so a single match is enough.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD += "辛丑日戊子时生，酉月生，行东方、北方运，贵显。"
            ' Unlike the branch tests above, this one compares the whole month pillar string with
            ' three exact pillars. A month of 庚子 does not match even though it shares the 庚 stem
            ' with 庚寅.
            If FourPillarsChart.PillarGanZhi(2) = "庚寅" Or FourPillarsChart.PillarGanZhi(2) = "癸未" Or FourPillarsChart.PillarGanZhi(2) = "癸丑" Then BaziChart.TextD += "辛丑日戊子时生，庚寅月、癸未月、癸丑月生，此命不吉。"
        End If
        '2.辛丑日己丑时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛丑日己丑时生，命主孤独滞生。碰上申酉月，庚金旺盛，行运到火乡，" + _
                "有疏通，命主刑伤妻子；做和尚、道士显贵。地支纯粹是丑字的，行西南方、南方运，是大贵的命。"
            ' The month must be 申 or 酉, and one of the four luck entries must be 午. The
            ' parentheses group each Or separately; without them, And would bind tighter and a
            ' lone 午 entry would pass regardless of the month.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "申酉月，庚金旺盛，行运到火乡，有疏通，不利配偶和子女。"
            ' This needs year 丑, month 丑 and a 未 among the four luck entries. Without a 未 entry
            ' the sentence is left out even though the branches match.
            If BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD += "年月支是丑，行西南方、南方运，大贵之命。"
        End If
        '3.辛丑日庚寅时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛丑日庚寅时生，春天生，显贵。夏天生，官旺。秋天生，显达。冬天生，吉利。逢丑月，行南方运，命主官御史或者任武职而贵。另一说认为命主发达后既患风疾。碰上年月酉申齐全，无火气，命主贫困夭折。"
            ' Spring is taken as a 寅 or 卯 month.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛丑日庚寅时生，春天生，显贵。"
            ' Summer is taken as a 巳 or 午 month.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛丑日庚寅时生，夏天生，官旺。"
            ' Autumn is taken as a 申 or 酉 month.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛丑日庚寅时生，秋天生，显达。"
            ' Winter is taken as a 亥 or 子 month.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛丑日庚寅时生，冬天生，吉利。"
            ' A 丑 month falls outside all four season lists. It gets a sentence only when a 午
            ' appears among the luck entries. For example, month 丑 with row 5 column 2 equal to 午
            ' appends this text, and that sentence is the only one added for such a chart.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛丑日庚寅时生，逢丑月，行南方运，命主官运不错。"
        End If
        '4.辛丑日辛卯时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛丑日辛卯时生，春夏生于土厚的地方，命主富贵。秋天生，克妻刑子。冬天生，" + _
                "命运艰难辛苦。碰上寅巳午月，命主任近侍，显贵。碰上年月是甲戌的，行木火运，命主任御史。"
            ' A 寅, 卯, 巳 or 午 month gives the spring-summer sentence. The order of the Or operands
            ' does not matter.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "辛丑日辛卯时生，春夏生于土厚的地方，命主富贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛丑日辛卯时生，秋天生，不利配偶和子女。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛丑日辛卯时生，冬天生，命运艰难辛苦。"
            ' Both the year pillar (index 1) and the month pillar (index 2) must be exactly 甲戌,
            ' and a 辰 must appear among the four luck entries. A 甲戌 year with a 丙戌 month fails,
            ' because whole pillars are compared rather than branches.
            If FourPillarsChart.PillarGanZhi(1) = "甲戌" And FourPillarsChart.PillarGanZhi(2) = "甲戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "辛丑日辛卯时生，年月是甲戌，行木火运，命主任御史。"
        End If
        '5.辛丑日壬辰时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛丑日壬辰时生，生于春天，命主显达。生于夏天，是平常之命，命主有名利，但残暴酷虐。" + _
                "逢酉月，行东方运，命主贵显。碰上戌未，是辰戌丑未四库都全，是最贵的命。地支纯粹是未的，" + _
                "是杂气财印，丑未冲开，命主有权贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛丑日壬辰时生，生于春天，命主显达。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "辛丑日壬辰时生，生于夏天，是平常之命，命主有名利。"
            ' A 酉 month passes only with a 卯 among the four luck entries.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "辛丑日壬辰时生，逢酉月，行东方运，命主贵显。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛丑日壬辰时生，冬天生，命运艰难辛苦。"
            ' The year-and-month pair is accepted in either order. Year 戌 with month 未 passes, and
            ' so does year 未 with month 戌. Year 戌 with month 戌 does not.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD += "辛丑日壬辰时生，年月支是戌未，是辰戌丑未四库都全，是最贵的命。"
            ' Both branches must be 未. A chart with year 未 and month 未 gets this sentence but not
            ' the one above, because that one needs the two branches to differ.
            If BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛丑日壬辰时生，地支纯粹是未，是杂气财印，丑未冲开，命主有权贵。"
        End If
        '6.辛丑日癸巳时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛丑日癸巳时生，凶险，离开父母能发福。生于春夏，吉利。生于秋冬，凶暴。另一说认为是化贵，戒酒。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "生于春夏，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于秋冬，命主个性过强。"
        End If
        '7.辛丑日甲午时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛丑日甲午时生，碰上年月是未申的，四柱有刑害，虽然富裕，但是寿命夭折。" + _
                "如果通金，虽然显贵而不能长久。"
            ' Year 未 with month 申 passes, as does year 申 with month 未. A chart where both branches
            ' are 申 matches neither half of the test.
            If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "辛丑日甲午时生，年月是未申，四柱有刑害，虽然富裕，但健康不佳。"
        End If
        '8.辛丑日乙未时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛丑日乙未时生，丑未相刑。逢亥卯未寅月，财旺生官，命主不贵则富。" + _
                "碰上辰戌丑子，都吉利。"
            ' The test covers 未, 亥, 卯 and 寅 in any order of the Or operands.
            If BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "亥卯未寅月，财旺生官，命主不贵则富。"
            ' The test covers 戌, 丑, 辰 and 子, which shares no branch with the set above.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辰戌丑子月，吉利。"
        End If
        '9.辛丑日丙申时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛丑日丙申时生，丙辛化水，贵显。少年时命运不顺，中年时贵显。逢亥月，" + _
                "做化气看，吉利。碰上寅午戌巳未月，官星有气；生于春天，财旺，都吉利。"
            If BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "逢亥月，做化气看，吉利。"
            If BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春天，财旺，吉利。"
            ' A 寅 month lands here rather than in the spring test above, which checks only 卯.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "寅午戌巳未月，官星有气，吉利。"
        End If
        '10.辛丑日丁酉时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛丑日丁酉时生，高命平稳。逢酉月，行土木运，命主为巡抚、总督，主持一方军政。" + _
                "碰上年月地支是戌亥子巳未的，是大贵的命。"
            ' A 酉 month needs a 卯 among the luck entries.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "逢酉月，行土木运，命主官运亨通。"
            ' Both branches must come from 戌, 亥, 子, 巳 and 未, and the final <> test rejects equal
            ' branches. For example, year 戌 with month 亥 appends the sentence, while year 戌 with
            ' month 戌 is rejected even though each branch is in the set.
            If (BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月地支是戌亥子巳未的，是大贵的命。"
        End If
        '11.辛丑日戊戌时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛丑日戊戌时生，刑伤、损害。碰上辰戌丑未，是印绶。行南方运，便是大贵的命。" + _
                "逢寅巳，是正官，贵命，碰上子午卯酉，命主任武职，御史。"
            ' A 辰, 戌, 丑 or 未 month passes only if a 午 appears among the four luck entries.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辰戌丑未月，是印绶，行南方运，大贵之命。"
            ' A 寅 or 巳 month gives this sentence with no luck-entry condition.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "寅巳月，正官，贵命。"
            ' 子, 午, 卯 and 酉 do not overlap the 寅 and 巳 set above. A 午 month can still also receive
            ' the sentence two tests up only if it were in that set, which it is not, so it gets
            ' just this one.
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "子午卯酉月，命主从事武职很好。"
        End If
        '12.辛丑日己亥时生
        If FourPillarsChart.PillarGanZhi(3) = "辛丑" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛丑日己亥时生，碰上辰戌丑未以及寅卯月生，作飞天禄马格，是贵命。逢未月，行金水运，命主佩金印紫绶，主持一方军政。"
            ' Six month branches pass: 辰, 戌, 丑, 未, 寅 and 卯.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛丑日己亥时生，辰戌丑未以及寅卯月生，作飞天禄马格，是贵命。"
            ' A 未 month with a 戌 among the luck entries gets this sentence after the one above,
            ' since 未 is also in that six-branch set. A 未 month without 戌 gets only the first
            ' sentence.
            If BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "未月，行金水运，命主从事武职很好。"
        End If

        ' The 辛卯 blocks follow the same pattern as the 辛丑 ones. For the 戊子 hour, 寅 and 卯 are split
        ' out of spring into separate sentences.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            PendingText = "辛卯日戊子时生，春天生，逢寅贫困，遇卯显贵。夏天生，清要显贵。秋天生，碰上羊刃，没有好处。冬天生，富裕。碰上丑月，尤为吉利。逢辰戌未月，财官印绶都吉利。《神白经》说：金化火，命主贵显。忌辛卯月，碰上了，父母凶死。碰上辛巳月，大破。逢壬申月，有凶灾。"
            ' A 寅 month and a 卯 month get different sentences, tested one branch at a time.
            If BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "辛卯日戊子时生，寅月生，贫困。"
            If BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛卯日戊子时生，卯月生，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛卯日戊子时生，夏天生，清要显贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛卯日戊子时生，秋天生，金太旺，性格太过刚强。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛卯日戊子时生，冬天生，富裕。"
            ' 辰, 戌, 丑 and 未 share no branch with the season tests above, so each month branch
            ' yields at most one of these sentences.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛卯日戊子时生，逢辰戌丑未月，财官印绶都吉利。"
            ' This is a whole-pillar month test, applied regardless of which season sentence was
            ' added. A 辛卯 month, for example, receives both the 卯 sentence and this one.
            If FourPillarsChart.PillarGanZhi(2) = "辛卯" Or FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "壬申" Then BaziChart.TextD += "辛卯日戊子时生，辛卯月、辛巳月、壬申月生，此命不吉。"
        End If
        ' Both tests in this block demand a 午 among the four luck entries. A chart without one
        ' gets no TextD addition at all.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛卯日己丑时生，碰上寅卯亥未等月，是财星格，行南方运，命主贵显。逢辰戌丑未，是印绶，行南方运，吉利。"
            ' The month must be 寅, 卯 or 亥.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛卯日己丑时生，寅卯亥等月，是财星格，行南方运，命主贵显。"
            ' This month set has no branch in common with the one above, so at most one of the two
            ' sentences is added.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛卯日己丑时生，辰戌丑未月，是印绶，行南方运，吉利。"
        End If
        ' The two sets below are disjoint and together cover eight branches. A 巳, 辰, 戌 or 丑 month
        ' adds nothing.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛卯日庚寅时生，逢午未亥子，都显贵。碰上寅卯申酉，命主官至六七品，显贵。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛卯日庚寅时生，逢午未亥子月，显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛卯日庚寅时生，逢寅卯申酉月，命主官运不错。"
        End If
        ' The first test looks at the month alone; the second needs the year and month to be two
        ' different branches from one set.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛卯日辛卯时生，碰上寅午戌月，财官双美，命主贵显。碰上年月是卯酉申辰的，命主任近侍，显贵。见官印财星，妙不可言。另一种说法认为命主先苦，中年方大发。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛卯日辛卯时生，寅午戌月，财官双美，命主贵显。"
            ' Year 卯 with month 酉 passes. Year 辰 with month 辰 is rejected by the <> test.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "辛卯日辛卯时生，年月是卯酉申辰，命主显贵。"
        End If
        ' The four season tests split the month branch into pairs. A 辰, 未, 戌 or 丑 month adds no
        ' sentence in this block.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛卯日壬辰时生，生于春天，财旺，妻子贤惠，儿子孝顺。生于夏天，是伤官见官，然而也大都富裕。生于秋天，吉利。生于冬天，孤克，大都贵显。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "辛卯日壬辰时生，生于春天，财旺，夫妻和睦，子女孝顺。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛卯日壬辰时生，生于夏天，伤官见官，大都富裕。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛卯日壬辰时生，生于秋天，吉利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛卯日壬辰时生，生于冬天，大都贵显。"
        End If
        ' Only spring-summer and autumn months produce text here. Winter months and 辰, 未, 戌 and 丑
        ' months add nothing.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛卯日癸巳时生，生于春夏，自身衰弱，寿命短促。生于秋天，自身强旺，但从事体力劳动，辛苦劳碌。如果月气是木火，命主官至三四品，显贵。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛卯日癸巳时生，生于春夏，自身衰弱，健康不佳。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛卯日癸巳时生，生于秋天，自身强旺，辛苦劳碌。"
        End If
        ' Three separate month tests: 卯 alone, 寅 or 戌, and 巳 or 午.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛卯日甲午时生，逢卯月，命主任武职而显贵。碰上寅戌，破损祖业。不然的话，也是残疾夭折。碰上巳午，命主官至七八品，显贵。行运相同。"
            ' A 卯 month is handled on its own. A 寅 month goes to the next test instead.
            If BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛卯日甲午时生，逢卯月，命主如果从武职可显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛卯日甲午时生，寅戌月，祖业少或身体差。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛卯日甲午时生，巳午月，命主官运不错，显贵。"
        End If
        ' One test covers the three branches 卯, 亥 and 未.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛卯日乙未时生，碰上亥卯未月，财旺生官，吉利。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛卯日乙未时生，亥卯未月，财旺生官，吉利。"
        End If
        ' A single seven-branch month test. A month of 子, 丑, 卯, 辰 or 申 adds nothing.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛卯日丙申时生，丙辛化水，贵显。碰上寅巳午未戌酉亥月，官星明朗，山明水秀，命主考中进士，荣耀显贵。通土气，也显贵。另一说认为命主少年时不顺利，中年、晚年方好。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "寅巳午未戌酉亥月，官星明朗，山明水秀，命主荣耀显贵。"
        End If
        ' The one conditional sentence in this block needs four things to hold together.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛卯日丁酉时生，时日相冲。月通金气，不透丙火、丁火，行南方运，是大贵的命。"
            ' The month must be 申 or 酉, both TenGodInStems(1) and TenGodInStems(2) must be False,
            ' and a 午 must appear among the four luck entries. If either flag is True, the
            ' sentence is skipped whatever the month.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And Not FourPillarsChart.TenGodInStems(1) And Not FourPillarsChart.TenGodInStems(2) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "月通金气，不透丙火、丁火，行南方运，是大贵的命。"
        End If
        ' The single test joins a 亥 or 卯 month with a 午 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛卯日戊戌时生，刑伤、损害，贪食无厌。逢亥、卯月，行木火运，命主官至五、六品，显贵。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "逢亥、卯月，行木火运，命主官运亨通，显贵。"
        End If
        ' The second test here takes the year and month from 巳, 酉 and 丑 and requires them to
        ' differ.
        If FourPillarsChart.PillarGanZhi(3) = "辛卯" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛卯日己亥时生，碰上寅卯亥未月，财旺生官，命主终身有福。逢年月的干支是巳酉丁的，是贵命。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛卯日己亥时生，寅卯亥未月，财旺生官，命主终身有福。"
            ' Year 巳 with month 丑 passes. Year 酉 with month 酉 fails the <> test.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "辛卯日己亥时生，年月干支是巳酉丑，贵命。"
        End If

        ' The 辛巳 blocks begin. For the 戊子 hour, the three month sets are disjoint, and a
        ' whole-pillar test is added on top.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            PendingText = "辛巳日戊子时生，逢寅巳午月，是正官，命主贵显。碰上亥子，是伤官，命主子少妻多。逢卯戌，命主官至五品，显贵。《神白经》说：金化象，命主贵显。忌的是丙寅月，碰上了，刑伤，是平常的命。碰上乙巳月，先贫困。丁酉月生，夭折。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD += "辛巳日戊子时生，逢寅巳午月，是正官，命主贵显。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛巳日戊子时生，亥子月，是伤官，命主不利子女。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛巳日戊子时生，卯戌，命主官运不错，显贵。"
            ' The month pillar must equal one of three full pillars. A 丙寅 month gives both the 寅
            ' sentence above and this one.
            If FourPillarsChart.PillarGanZhi(2) = "丙寅" Or FourPillarsChart.PillarGanZhi(2) = "乙巳" Or FourPillarsChart.PillarGanZhi(2) = "丁酉" Then BaziChart.TextD += "辛巳日戊子时生，丙寅月、乙巳月、丁酉月，此命不吉。"
        End If
        ' The second test in this block pairs a spring month set with a 午 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛巳日己丑时生，逢丑巳辛酉月生，金多克木，命主损伤妻子；做和尚、道士为好。碰上寅卯辰月，行南方运，命主贵显。"
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(3) = "辛" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛巳日己丑时生，逢丑巳辛酉月生，金多克木，命主不利配偶和子女。"
            ' The month must be 寅, 卯 or 辰, and a 午 must appear among the four luck entries.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛巳日己丑时生，逢寅卯辰月，行南方运，命主贵显。"
        End If
        ' The summer sentence in this block carries an extra luck-entry condition, unlike the
        ' other three seasons.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛巳日庚寅时生，春天生，显贵。夏天生，是官禄，行西方、北方运，命主大贵。秋天生，自身强旺。冬天生，命主凶暴狠毒。另一说认为命主刑伤后有财。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛巳日庚寅时生，春天生，显贵。"
            ' A 巳 or 午 month gets the summer sentence only if a 戌 is among the luck entries.
            ' Without it, a summer month adds nothing in this block.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "辛巳日庚寅时生，夏天生，是官禄，行西方、北方运，命主大贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛巳日庚寅时生，秋天生，自身强旺。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛巳日庚寅时生，冬天生，命主个性刚强。"
        End If
        ' Besides the four season tests, three tests combine branches with luck entries. A 申 month
        ' can gain both the autumn sentence and the 申-month sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛巳日辛卯时生，生于春天，财旺；生于夏天，官旺；生于秋天，自身强旺；生于冬天，命主怯懦软弱。碰上年月是巳酉的，行水火运，命主是贵戚。逢申月，行木火运，命主是佩金印服紫衣的官。碰上巳月，行西北运，命主任御史。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛巳日辛卯时生，生于春天，财旺。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛巳日辛卯时生，生于夏天，官旺。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛巳日辛卯时生，生于秋天，自身强旺。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛巳日辛卯时生，生于冬天，命主怯懦软弱。"
            ' The year and month must be 巳 and 酉 in either order, and at least one of the four
            ' luck entries must be 午 or 子. Any one of those eight comparisons is enough.
            If ((BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "巳")) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD += "辛巳日辛卯时生，年月是巳酉，行水火运，命主有贵气。"
            ' A 申 month also needs a 辰 luck entry. It gets the autumn sentence above first, since
            ' 申 passes that test too.
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "辛巳日辛卯时生，申月，行木火运，命主官运亨通。"
            ' A 巳 month needs a 戌 luck entry and follows the summer sentence when it fires.
            If BaziChart.PillarNames(4) = "巳" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD += "辛巳日辛卯时生，巳月，行西北运，命主官运亨通。"
        End If
        ' The summer test and the 午-未 pair test can both fire. Year 未 with month 午 gets the summer
        ' sentence and then the pair sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛巳日壬辰时生，生于春天，伤官生财。生于夏天，行止反复无定，或者凶恶残暴。碰上午未，命运也奇特。生于秋天，逢申酉自身强旺，得到火就吉利。生于冬天，碰上亥子，是伤官伤尽，有木土方妙；然而贵重轻高，难免刑克。逢辰戌丑未，命主任武职而显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛巳日壬辰时生，生于春天，伤官生财。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛巳日壬辰时生，生于夏天，行止反复无定。"
            ' The pair is accepted in either order. Two equal branches match neither half.
            If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "午") Then BaziChart.TextD += "辛巳日壬辰时生，年月午未，命运奇特。"
            ' An autumn month needs a 午 luck entry.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛巳日壬辰时生，生于秋天，行火运吉利。"
            ' A winter month needs a 卯 luck entry.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "辛巳日壬辰时生，生于冬天，碰上亥子，是伤官伤尽，行木云运方妙。"
            ' 辰, 戌, 丑 and 未 appear in none of the season tests of this block, so this sentence
            ' never joins a season sentence.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛巳日壬辰时生，辰戌丑未月，命主从事武职可显贵。"
        End If
        ' In this block the year branch and the TenGodInStems(1) flag are tested, alongside the
        ' month branch.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛巳日癸巳时生，化贵。碰上年柱是子午的，月柱是寅午戌的，命主贵显。逢亥卯未，命主清要显贵。碰上申子辰，命主为无义之人。辛巳癸巳，两天干不杂寅辰，透出丙火，命主都极其显贵。碰上巳酉丑三合，也吉利。"
            ' The year must be 子 or 午 and the month 寅, 午 or 戌. Year 午 with month 午 is accepted,
            ' since no <> test is made here.
            If (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD += "年柱是子午，月柱是寅午戌，命主贵显。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "逢亥卯未月，命主清要显贵。"
            ' The 亥卯未 and 申子辰 sets do not overlap, so one month adds at most one of these two
            ' sentences.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "逢申子辰月，命主少义气。"
            ' This depends only on the TenGodInStems(1) flag and is added whatever the branches
            ' are.
            If FourPillarsChart.TenGodInStems(1) Then BaziChart.TextD += "透出丙火，命主显贵。"
        End If
        ' The year test at the end is independent of the month tests, so a chart can gain two
        ' sentences.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛巳日甲午时生，命运平常。逢寅午戌，官旺，吉利。碰上申子辰，是平常的命。遇上年柱的地支是卯戌的，官印双金，命主为公侯。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "逢寅午戌，官旺，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "逢申子辰，是平常的命。"
            ' Only the year branch is checked. Year 卯 passes with any month.
            If BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "戌" Then BaziChart.TextD += "年柱地支是卯戌，官印双金，命主富贵双全。"
        End If
        ' One test: a month of 申, 酉, 午 or 巳.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛巳日乙未时生，月通金火，显贵。通运，也显贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "辛巳日乙未时生，月通金火，显贵。"
        End If
        ' The only test is an order-free year-and-month pair of 申 and 未.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛巳日丙申时生，见血则发福；又说是贵中有失。碰上年月是申未的，命主自身厚实，妻重子孝，位居三品武职。"
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD += "年月是申未，命主自身厚实，夫妻和睦，子女孝顺，官运亨通。"
        End If
        ' Each month test checks a single branch, so at most one sentence is added.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛巳日丁酉时生，是平常的命。逢亥月生，命主一生反复不定。碰上午月，是偏官带疾，命主显达而寿命短促。遇子月，命主为贵戚。另一说认为碰上子月是有财有喜，然而寿数短。"
            If BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "逢亥月生，命主一生反复不定。"
            If BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "逢午月生，是偏官带疾，命主显达而健康不佳。"
            If BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "逢子生月，命主显贵。"
        End If
        ' A 戌 month that also has a 辰 luck entry gets both sentences, because 戌 is in the
        ' four-branch set as well.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛巳日戊戌时生，碰上辰戌丑未月，是印绶，文贵少病；生于土厚的地方，显贵。逢戌月，行木火运，命主任御史。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛巳日戊戌时生，碰上辰戌丑未月，是印绶，文贵少病。"
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "逢戌月，行木火运，命主官运亨通。"
        End If
        ' Either the year or the month being 巳 is enough. The sentence repeats the PendingText
        ' passage word for word.
        If FourPillarsChart.PillarGanZhi(3) = "辛巳" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛巳日己亥时生，填实巳字，不入飞天禄马格，做官印定论，命主靠父母竭力扶持而后富贵。"
            If BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "辛巳日己亥时生，填实巳字，不入飞天禄马格，做官印定论，命主靠父母竭力扶持而后富贵。"
        End If

        ' The 辛未 blocks begin. The first test needs two different branches from 寅, 巳, 午 and 酉,
        ' plus a 辰 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            PendingText = "辛未日戊子时生，显贵。碰上年月是寅巳午酉的，行火木运，贵显。逢亥子，命主官至翰林。逢辰戌丑未，是杂气财官印，都吉利。忌的是庚申月，碰上了，命主尸体不全而死。碰上壬子月，孤独凶险。逢癸丑月生，命主凶刑而死。"
            ' Year 寅 with month 午 and a 辰 in row 3 column 2 appends the sentence. Year 寅 with
            ' month 寅 is rejected by the <> test.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "年月是寅巳午酉，行火木运，贵显。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "逢亥子月，命主官运亨通。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "逢辰戌丑未，是杂气财官印，吉利。"
            ' This is a whole-pillar month test. A 壬子 month gives the 亥子 sentence above as well as
            ' this one.
            If FourPillarsChart.PillarGanZhi(2) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "壬子" Or FourPillarsChart.PillarGanZhi(2) = "癸丑" Then BaziChart.TextD += "逢庚申月、壬子月、癸丑月，此命不吉。"
        End If
        ' The two month sets are disjoint.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛未日己丑时生，碰上寅卯未月，是财星格。遇巳午，官位显赫。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛未日己丑时生，寅卯未月，是财星格。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛未日己丑时生，逢巳午月，官位亨通。"
        End If
        ' Two disjoint month sets. Months of 申, 酉, 亥, 子 and 辰 add nothing.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛未日庚寅时生，碰上巳未丑月，命主名标金榜，妻子贤惠，儿子孝顺，晚年患风疾。逢寅卯午戌，都吉利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛未日庚寅时生，巳未丑月，命主名标金榜，夫妻和睦，儿女孝顺。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛未日庚寅时生，逢寅卯午戌月，吉利。"
        End If
        ' The first test needs both the year pillar and the month pillar to be exactly 丁未.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛未日辛卯时生，碰上年月纯粹是未丁的，即使是大权贵，也不能善终。逢寅巳亥，纯粹是吉利。"
            If FourPillarsChart.PillarGanZhi(1) = "丁未" And FourPillarsChart.PillarGanZhi(2) = "丁未" Then BaziChart.TextD += "辛未日辛卯时生，年月是未丁，位高权重。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛未日辛卯时生，逢寅巳亥月，吉利。"
        End If
        ' This block appends sentences without repeating the day and hour in them, unlike most
        ' blocks around it.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛未日壬辰时生，自身孤独。生于春天，是财星格，吉利。生于夏天，是劳碌命。生于秋天，显贵。生于冬天，伤官伤尽，命运奇特。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春天，是财星格，吉利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "生于夏天，是劳碌命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋天，显贵。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于冬天，伤官伤尽，命运奇特。"
        End If
        ' The four triples 寅午戌, 巳酉丑, 申子辰 and 亥卯未 together cover all twelve branches without
        ' overlap. Every chart reaching this block therefore gets exactly one sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛未日癸巳时生，逢寅午戌月，是高命。碰上巳酉丑，自身强旺，平稳。逢申子辰，命主是一介平民，碰上亥卯未，命主清要显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛未日癸巳时生，逢寅午戌月，是好命。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "辛未日癸巳时生，逢巳酉丑月，自身强旺，平稳。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "辛未日癸巳时生，逢申子辰月，此命一般。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛未日癸巳时生，逢亥卯未月，命主清要显贵。"
        End If
        ' Three disjoint month tests. A 未 month gets only the last sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛未日甲午时生，碰上申子辰，是偏官有制，吉利。逢丑戌，命主为巡抚，总督，主持一方军政。碰上未月生，显贵。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "辛未日甲午时生，申子辰月，偏官有制，吉利。"
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛未日甲午时生，逢丑戌月，从事武职吉利。"
            If BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛未日甲午时生，逢未月生，显贵。"
        End If
        ' The first test needs two different branches from 寅, 卯 and 未. The other two pair a season
        ' with a luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛未日乙未时生，碰上年月的地支是寅卯未的，财旺生官，命主名高禄重。如果通火气，行西方运；通金气，行南方运，都吉利。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "辛未日乙未时生，年月地支是寅卯未，财旺生官，命主富贵双全。"
            ' A 巳 or 午 month needs a 酉 luck entry.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "辛未日乙未时生，通火气，行西方运，吉利。"
            ' A 酉 or 申 month needs a 午 luck entry. This month set has nothing in common with the
            ' one above.
            If (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "辛未日乙未时生，通金气，行南方运，吉利。"
        End If
        ' The season tests split the month branch into pairs, leaving 辰, 未, 戌 and 丑 without a
        ' sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛未日丙申时生，命主因贵人门下得到财富。生于春天，命主任清要显贵之职。生于夏天，是平常的命。生于秋天，富裕。生于冬天，大贵，但寿命短促。《神白经》说：金水不合，又化水，命主显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春天，命主任清要显贵之职。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "生于夏天，是平常的命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋天，富裕。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于冬天，大贵。"
        End If
        ' The single test adds a tally condition to the month and luck-entry checks.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛未日丁酉时生，命主不贵则富。月通金气，无丙丁字，行南方运，是贵命。"
            ' StemBranchRules.ElementTally23 plus StemBranchRules.ElementTally22 must equal
            ' exactly 1. A sum of 0 or 2 skips the sentence even with a 申 month and a 午 luck
            ' entry.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 1 And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "月通金气，无丙丁字，行南方运，是贵命。"
        End If
        ' The two month sets are disjoint.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛未日戊戌时生，命主凶恶狠毒，忧伤妻子。碰上寅巳午戌丑月，是贵命。逢申子辰亥，金水秀丽，尤其显贵。另一说认为命主伤克父母，自身强旺，中年富裕。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "寅巳午戌丑月，是贵命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "逢申子辰亥月，金水秀丽，显贵。"
        End If
        ' The year-and-month pair test and the month-set test can both fire. Year 巳 with month 午
        ' gets the pair sentence only, since 午 is not in the 卯未寅亥 set.
        If FourPillarsChart.PillarGanZhi(3) = "辛未" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛未日己亥时生，显贵。碰上亥卯未寅月，金能克木，是财盛生官，名利贵显。逢年月是巳午的，命主富贵。生于秋天，透出丙火，也吉利。"
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳") Then BaziChart.TextD += "年月是巳午，命主富贵。"
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "亥卯未寅月，金能克木，是财盛生官，名利贵显。"
            ' An autumn month passes only when TenGodCounts(3) is above zero.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And FourPillarsChart.TenGodCounts(3) > 0 Then BaziChart.TextD += "生于秋天，透出丙火，吉利。"
        End If

        ' The 辛酉 blocks begin. The first test requires a 子 or 酉 month, a zero tally sum, and no 午
        ' in any of the four luck entries.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            PendingText = "辛酉日戊子时生，逢子酉月生，如果无丙火、丁火，不行南方运，命主官至三、四品，显贵，克伤妻子；任武职、权重。《神白经》说：金化火，命主显贵，破损祖业，方能发达。忌的是壬寅月，碰上了，命主凶死。辛巳月生，大败，命主的祖上凶险。逢庚戌月，命主凶死。"
            ' Each of the four <> comparisons must hold, so one 午 in any row from 2 to 5 blocks
            ' the sentence. This differs from the any-one-matches luck checks used elsewhere.
            If (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "酉") And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And FourPillarsChart.SplitCharacters(2, 2) <> "午" And FourPillarsChart.SplitCharacters(3, 2) <> "午" And FourPillarsChart.SplitCharacters(4, 2) <> "午" And FourPillarsChart.SplitCharacters(5, 2) <> "午" Then BaziChart.TextD += "辛酉日戊子时生，逢子酉月生，柱无丙火、丁火，不行南方运，命主官运亨通，显贵。"
            ' This whole-pillar month test is independent of the test above.
            If FourPillarsChart.PillarGanZhi(2) = "壬寅" Or FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "庚戌" Then BaziChart.TextD += "辛酉日戊子时生，壬寅月、辛巳月、庚戌月生，此命不吉。"
        End If
        ' Two disjoint month sets.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛酉日己丑时生，破损祖业。碰上巳酉丑月，金多克木，命主容貌秀美，有钱财，难为妻子。碰上寅午卯月，命主做近侍，贵显。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "巳酉丑月，金多克木，命主容貌秀美，有钱财，但不利子女。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "寅午卯月，命主贵显。"
        End If
        ' The final test needs two different branches from five. A 午 month can gain both the
        ' summer sentence and this one.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛酉日庚寅时生，显贵。春天生的，钱财聚合。夏天生的，成就官禄。秋天生的，自身强旺。碰上年月是亥子丑戌午的，都显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "春天生，钱财聚合。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "夏天生，官运不错。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "秋天生，自身强旺。"
            ' Year 亥 with month 午 passes. Year 子 with month 子 is rejected by the <> test.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月是亥子丑戌午，显贵。"
        End If
        ' A 丑 month with a 辰 luck entry gets the second sentence. The year-and-month test also
        ' requires a 辰 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛酉日辛卯时生，命主出身孤苦，中年获福，晚年封妻荫子，显贵。碰上巳月，官印逢天德星，命主贵当一品。碰上丑月，行木火运，命主中贵。碰上年月是申酉亥的，行东方、南方运，命主任御史。"
            If BaziChart.PillarNames(4) = "巳" Then BaziChart.TextD += "巳月生，官印逢天德星，命主官运亨通。"
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "丑月生，行木火运，命主中贵。"
            ' Year 申 with month 亥 and a 辰 luck entry appends the sentence. Year 酉 with month 酉 is
            ' rejected by the <> test.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "年月是申酉亥的，行东方、南方运，命主官运不错。"
        End If
        ' Winter is split here: 亥 and 子 get different sentences. The whole-pillar 甲戌 test is
        ' separate.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛酉日壬辰时生，生于春天，富贵双全。生于夏天，是好命。生于秋天，自身强旺，显贵。生于冬天，不过是一个平民。碰上子月的，辛金长生在子，是学堂星照耀，命主辞章灿烂。碰上年月有火接济的，显贵。碰上甲戌月生，命主官至三品。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛酉日壬辰时生，生于春天，富贵双全。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛酉日壬辰时生，生于夏天，是好命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛酉日壬辰时生，生于秋天，自身强旺，显贵。"
            If BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛酉日壬辰时生，生于冬天，此命一般。"
            If BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛酉日壬辰时生，生于子月，辛金长生在子，是学堂星照耀，命主文章过人。"
            ' A 甲戌 month has the 戌 branch, which no season test here lists. Such a chart gets only
            ' this sentence from the block.
            If FourPillarsChart.PillarGanZhi(2) = "甲戌" Then BaziChart.TextD += "辛酉日壬辰时生，甲戌月生，命主官运亨通。"
        End If
        ' The second test needs just one 丑, in either the year or the month.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛酉日癸巳时生，命主贵显，迷恋酒色。逢寅卯，财旺，吉利。碰上巳酉丑三合全，命主富贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "寅卯月生，财旺，吉利。"
            ' Year 丑 passes with any month, and so does month 丑 with any year.
            If BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "巳酉丑三合全，命主富贵。"
        End If
        ' Four two-branch season tests, so 辰, 未, 戌 and 丑 months add nothing.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛酉日甲午时生，生于春天，财旺；生于夏天，官贵，都吉利。生于秋天，自身强旺，即使富裕也不长久。生于冬天，是平常的命。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛酉日甲午时生，生于春天，财旺，吉利。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛酉日甲午时生，生于夏天，官贵，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛酉日甲午时生，生于秋天，自身强旺，即使富裕也不长久。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛酉日甲午时生，生于冬天，平常之命。"
        End If
        ' The four month tests here are disjoint from one another. The first one also needs a 卯
        ' luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛酉日乙未时生，月通火气，行东方运，命主显贵。碰上辰戌丑未，最吉利。逢亥卯，贵显不能长久。生于秋天，自身太旺，财官无气，命主遭凶险。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD += "辛酉日乙未时生，月通火气，行东方运，命主显贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛酉日乙未时生，辰戌丑未月生，吉利。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛酉日乙未时生，亥卯月生，贵显不能长久。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "辛酉日乙未时生，生于秋天，自身太旺，财官无气，命主不利。"
        End If
        ' One test with five month branches.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛酉日丙申时生，碰上寅巳午未戌月，官旺，荣耀显贵。《神白经》说：丙辛化水，命主显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛酉日丙申时生，碰上寅巳午未戌月，官旺，荣耀显贵。"
        End If
        ' The first test accepts 申 or 酉 in either the year or the month. The third needs a 丑 month
        ' and a 酉 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛酉日丁酉时生，如果年月通金气，吉利。碰上丑月，行西方运，命主任御史。逢寅午戌，是大贵的命。"
            ' Year 酉 with month 寅 passes here and also passes the 寅午戌 test below, giving two
            ' sentences.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Then BaziChart.TextD += "辛酉日丁酉时生，年月通金气，吉利。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛酉日丁酉时生，逢寅午戌月，是大贵的命。"
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD += "辛酉日丁酉时生，丑月生，行西方运，命主官运不错。"
        End If
        ' The only test needs two different branches from six.
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛酉日戊戌时生，凶刑。碰上年月是巳酉丑辰戌未的，命主为魁元，是公卿，府尹之命。"
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "辛酉日戊戌时生，年月是巳酉丑辰戌未，命主官运亨通。"
        End If
        ' The second test needs both branches 亥 and a nonzero TenGodCounts(3).
        If FourPillarsChart.PillarGanZhi(3) = "辛酉" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛酉日己亥时生，碰上辰戌丑未，是杂气财官，吉利。地支纯粹是亥字的，冲出巳中丙火为官，命主显贵。"
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD += "辛酉日己亥时生，辰戌丑未月生，是杂气财官，吉利。"
            ' Year 亥 with month 亥 and TenGodCounts(3) equal to 0 adds nothing. The same branches
            ' with a count of 2 add the sentence.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" And FourPillarsChart.TenGodCounts(3) <> 0 Then BaziChart.TextD += "辛酉日己亥时生，年月地支是亥，冲出巳中丙火为官，命主显贵。"
        End If

        ' The 辛亥 blocks begin. A 亥 month adds text only when the tally sum is 0.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "戊子" Then
            PendingText = "辛亥日戊子时生，命主不贵也富，逢亥月，无官，伤官伤尽，发福少子。春夏生，碰上亥子丑和木火局，命主任御史，佩金印紫绶。"
            If BaziChart.PillarNames(4) = "亥" And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 Then BaziChart.TextD += "逢亥月生，无官星，伤官伤尽，发福少子。"
            ' Spring and summer share one four-branch test here.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "春夏生，命主官运不错。"
        End If
        ' Six tests, some of which can fire together.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "己丑" Then
            PendingText = "辛亥日己丑时生，碰上寅巳午月，官星明朗，命主立计成家。遇卯未，是财局，命主富贵。逢未戌，吉利。碰上年月是申子辰的，金水秀美。碰上酉，是建禄，行木火运，吉利。地支纯粹是亥字的，也是金水秀美，命主贵显。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "辛亥日己丑时生，寅巳午月，官星明朗，命主官运不错。"
            If BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛亥日己丑时生，卯未月，是财局，命主富贵。"
            ' 未 is already in the 卯未 test above, so only 戌 is checked here.
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD += "辛亥日己丑时生，戌月，吉利。"
            ' Two different branches from 申, 子 and 辰. Year 申 with month 子 passes.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "辛亥日己丑时生，年月是申子辰，金水秀美。"
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "辛亥日己丑时生，酉月，是建禄，行木火运，吉利。"
            ' Both branches must be 亥.
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛亥日己丑时生，年月支是亥，金水秀美，命主贵显。"
        End If
        ' The TenGodInStems(1) flag test is independent of the branch test that follows.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
            PendingText = "辛亥日庚寅时生，显贵，但有暗疾。天干透出丙火，命主发达。碰上年月是午酉寅亥的，又行南方运，命主显贵。"
            If FourPillarsChart.TenGodInStems(1) Then BaziChart.TextD += "天干透出丙火，命主发达。"
            ' This needs two different branches from 午, 酉, 寅 and 亥, plus a 午 luck entry.
            If (BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "年月是午酉寅亥的，又行南方运，命主显贵。"
        End If
        ' The four-branch tests for spring-summer, autumn-winter and the earth branches are
        ' disjoint, so exactly one of them fires for every month. Year 亥 with month 亥 also adds
        ' the pair sentence.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
            PendingText = "辛亥日辛卯时生，生于春夏，财官双美，命主贵显。生于秋冬，背禄逐马，命主反复无常，劳碌奔忙。地支纯粹是亥字的，是金水秀美，命主大多在科举中发达。碰上辰戌，吉利。逢丑未，尤其吉利。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "辛亥日辛卯时生，生于春夏，财官双美，命主贵显。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "辛亥日辛卯时生，生于秋冬，背禄逐马，命主劳碌奔忙。"
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛亥日辛卯时生，年月支是亥，金水秀美，命主学业有成。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛亥日辛卯时生，辰戌丑未月，吉利。"
        End If
        ' The pair test at the end accepts 卯 and 未 in either order.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
            PendingText = "辛亥日壬辰时生，显贵。生于春天，财旺扶身。生于夏天，吉利。生于秋天，自身强旺，是好命。生于冬天，伤官伤尽，是自主自成的命。碰上年月是卯未的，显贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春天，财旺扶身。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "生于夏天，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋天，自身强旺，是好命。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于冬天，伤官伤尽，是自主自成的命。"
            If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD += "年月是卯未，显贵。"
        End If
        ' The last test needs 酉 and 午 in either order, plus a 辰 luck entry.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
            PendingText = "辛亥日癸巳时生，日时相冲，忧伤妻子儿女。生于春天，财旺。生于夏天，吉利。生于秋天，平常。生于冬天，凶暴。碰上年月是酉午的，行木火运，命主官至御史。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD += "生于春天，财旺。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD += "生于夏天，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "生于秋天，平常。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD += "生于冬天，个性过强。"
            If ((BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "酉")) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD += "年月是酉午，行木火运，命主官运亨通。"
        End If
        ' A year-and-month pair of 亥 and 子 never meets the earth-branch month test, so the two
        ' sentences never appear together.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "甲午" Then
            PendingText = "辛亥日甲午时生，碰上年月是亥子的，金水秀丽，文才堪夸。逢辰戌丑未，杂气财官，命主贵显。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛亥日甲午时生，辰戌丑未月，杂气财官，命主贵显。"
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD += "辛亥日甲午时生，年月是亥子，金水秀丽，文才堪夸。"
        End If
        ' 亥 is in both the first and second month sets. A 亥 month therefore gets both sentences,
        ' in that order.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "乙未" Then
            PendingText = "辛亥日乙未时生，碰上亥卯未月生，是财星格，吉利。生于秋冬，命主孤独，碰上辰丑，命主任三品近侍。 "
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD += "辛亥日乙未时生，亥卯未月生，是财星格，吉利。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛亥日乙未时生，生于秋冬，命主孤独。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD += "辛亥日乙未时生，辰丑月生，命主官运不错。"
        End If
        ' Two disjoint month pairs.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "丙申" Then
            PendingText = "辛亥日丙申时生，发福，应提防孤独伤克带疾病。如果通金气，主人容貌秀丽，福分厚实。通水气，也是大贵的命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD += "月通金气，主人容貌秀丽，福分厚实。"
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "月通水气，是大贵的命。"
        End If
        ' The only test needs two different branches from 丑, 卯, 寅 and 酉.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
            PendingText = "辛亥日丁酉时生，是贵命。碰上年月是丑寅卯酉的，命主任近侍，是佩金印紫绶的高官。"
            If (BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD += "年月是丑寅卯酉，命主官运亨通。"
        End If
        ' This pair sets PendingText only and appends nothing to TextD.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
            PendingText = "辛亥日戊戌时生，命主凶狠，奸诈狡猾，老谋深算，斤斤计较。另一说认为是先凶后发。"
        End If
        ' The first test accepts 亥 in either the year or the month. The second needs 子 and 辰 in
        ' either order.
        If FourPillarsChart.PillarGanZhi(3) = "辛亥" And FourPillarsChart.PillarGanZhi(4) = "己亥" Then
            PendingText = "辛亥日己亥时生，年月再碰上亥，是飞天禄马格，命主位居三、四品，显贵，任武职，官至极品，为侯伯。碰上寅巳字，则减了福分。逢年月是子辰的，也吉利。"
            If BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(4) = "亥" Then BaziChart.TextD += "辛亥日己亥时生，年月支有亥，是飞天禄马格，命主位高权重。"
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD += "辛亥日己亥时生，年月支是子辰，吉利。"
        End If
    End Sub
End Module
