' Builds the day-and-hour readings for charts whose day pillar is one of the six 庚 days, paired
' with each of the twelve hour pillars that such a day can carry (丙子 through 丁亥).
' ApplyDayHourRules checks FourPillarsChart.PillarGanZhi(3) and PillarGanZhi(4), which the texts
' treat as the day and hour pillars, against every pair. The block that matches stores the full
' passage in PendingText, then appends to BaziChart.TextD only the clauses whose conditions the
' chart meets. Those conditions read the branch slots of BaziChart.PillarNames, whole pillars in
' PillarGanZhi, column 2 of SplitCharacters for rows 2 to 5, the tally arrays on FourPillarsChart
' and StemBranchRules, LifeStageCalculator.GetBranchElement and BaZiPatternDeterminer.PillarIndex,
' so all of them must already describe the current chart. This module only concatenates onto TextD
' and never resets it.
Partial Module DayPillarReadings
    ''' <summary>
    ''' No day/hour pair appears twice, so at most one block matches per call. If none matches,
    ''' PendingText keeps its earlier value and TextD is left as it was. Inside a block the tests
    ''' are separate Ifs, not ElseIf, so one chart can collect several clauses. VB's And and Or
    ''' evaluate both operands, so every array read and GetBranchElement call in a condition runs
    ''' even when an earlier operand has already settled the result.
    ''' </summary>
    Public Sub ApplyDayHourRules()
        ' PendingText is assigned rather than appended, so it holds only the passage for the pair
        ' that matched. TextD collects just the conditional clauses that follow.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚子日丙子时生，贵显。年月再碰上子，那就并冲。逢午，弱中丁火为官，己土为印，" &
                 "入飞天禄马格；如果柱无财官填实，命主将显贵；做和尚道士，一尘不染，万法皆成；即使是平常人，" &
                 "也有名有利，不过将刑伤妻子。另一种说法认为这是先贫后富的命。忌己巳月，破损、刑伤，命主贫困。" &
                 "逢癸未月，命主孤单。逢巳亥月，命主刑伤。"
            ' The month pillar is compared as a whole two-character string, so a 己巳 month
            ' qualifies but a 丁巳 month with the same branch does not.
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "癸未" Or FourPillarsChart.PillarGanZhi(2) = "己亥" Then
                BaziChart.TextD = BaziChart.TextD & "生于己巳月、癸未月、己亥月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            ' Only the month slot PillarNames(4) is read here. The three branch sets below do not
            ' overlap, so one chart gets at most one seasonal sentence, and a month outside them
            ' gets none.
            PendingText = "庚子日丁丑时生，春夏生，显贵；秋天生，是平常的命；冬天生，孤独伤克。"
            ' Seasons come from the month branch two at a time: 寅卯 spring, 巳午 summer, 申酉 autumn,
            ' 亥子 winter. The earth months 辰, 未, 戌 and 丑 add nothing.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丁丑时生，春夏生，显贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丁丑时生，秋天生，是平常的命。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丁丑时生，冬天生，孤独伤克。"
            End If
        End If
        ' The 寅/午 test takes either order across the year and month slots. The 申 test needs both
        ' slots to be 申.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚子日戊寅时生，逢年月是寅午的，命主登科显达。逢地支纯粹是申字的，命主官至三、" &
                 "四品。逢丑月，行金火运，是公卿之命。"
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD = BaziChart.TextD & "庚子日戊寅时生，年月是寅午，命主登科显达。"
            End If
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日戊寅时生，年月地支纯粹是申，命主官运亨通。"
            End If
            ' A 丑 month alone is not enough. At least one of SplitCharacters(2..5, 2) must also
            ' hold 未, and that lookup stands for the metal-and-fire cycle that the appended
            ' sentence names.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "庚子日戊寅时生，逢丑月，行金火运，官运亨通。"
            End If
        End If
        ' 'Year and month are 子' is read strictly: both slots must be 子, so a single 子 beside
        ' another branch adds nothing. The 丑/未 pair may come in either order but must be split
        ' across the two slots.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚子日己卯时生，子卯相刑命主忧伤妻子。逢年月是子的，贵显。逢丑未，官至三品。另" &
                 "一种说法认为命主将破祖失土，大贵。"
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日己卯时生，年月是子，贵显。"
            End If
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD = BaziChart.TextD & "庚子日己卯时生，逢年月是丑未，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚子日庚辰时生，逢申月生，是井栏斜叉格。命主八字与行运不见丙丁巳午寅戌字，命主" &
                 "显贵。年月的地支纯粹是卯字的，命主位至公侯。"
            ' The nested pattern clause runs only inside the 申-month branch, so its sentence never
            ' appears without the 井栏斜叉格 sentence before it.
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日庚辰时生，逢申月生，是井栏斜叉格。"
                ' Six counters are summed and the sum must be exactly zero. Any single nonzero
                ' counter, for example 0+0+1+0+0+0 = 1, drops the sentence.
                If FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(3) + _
                    FourPillarsChart.TwelveStageCounts(11) = 0 Then
                    BaziChart.TextD = BaziChart.TextD & "八字与行运不见丙丁巳午寅戌字，命主显贵。"
                End If
            End If
            ' Both slots must be 卯. Year 卯 with month 寅 fails.
            If BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日庚辰时生，年月地支纯粹是卯字，官运亨通。"
            End If
        End If
        ' The three seasonal tests below use disjoint month sets, so at most one of them adds a
        ' sentence. The earth-month test after them is independent and can add a second sentence.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚子日辛巳时生，春天生，富裕。夏秋生，贵显。冬天生，贫困。逢年月是辰戌丑未，" &
                 "是印绶。行西方、南方运，贵显。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日辛巳时生，春天生，富裕。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日辛巳时生，夏秋生，贵显。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日辛巳时生，冬天生，贫困。"
            End If
            ' Each branch must be one of 辰戌丑未, and the closing <> guard makes them differ. Year 辰
            ' with month 辰 is rejected, while year 辰 with month 戌 passes.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "丑" Or _
                BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or _
                BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "庚子日辛巳时生，年月是辰戌丑未，是印绶。行西方、南方运，贵显。"
            End If
        End If
        ' The day branch 子 and hour branch 午 are already fixed by the pair match, so only the
        ' month slot is tested. 申/酉 and 巳/午 are disjoint, so at most one sentence is added.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚子日壬午时生，子日午时并冲，忧伤妻子。通金气，贵显。通火气，是大贵的命，但" &
                 "忙碌操劳，多忧虑。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "月通金气，贵显。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "月通火气，是大贵的命，但忙碌操劳，多忧虑。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚子日癸未时生，如果年月无丁火透出，有己土制伏癸水，命主显贵。"
            ' Both parts must hold: the first counter must be zero and the second must be nonzero.
            ' If the second counter is zero, nothing is added even when the first is also zero.
            If FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(6) <> 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚子日癸未时生，年月无丁火透出，有己土制伏癸水，命主显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚子日甲申时生，时犯日禄，见财星，命柱中无巳寅丙，命主富贵双全。逢辰戌丑未，土能生金，吉利。碰上寅午戌，是平常的命。逢申酉，行火运，命主贵显。逢寅亥，官至三四品，显贵。逢卯，刑伤。逢子，多凶。"
            ' Three counters must sum to zero. A value of 1 in any one of them suppresses the
            ' wealth-and-rank clause.
            If FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(3) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚子日甲申时生，时犯日禄，见财星，命柱中无巳寅丙，命主富贵双全。"
            End If
            ' Any of the four earth branches in the month slot qualifies. The year slot is not
            ' consulted.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or _
                BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日甲申时生，逢辰戌丑未，土能生金，吉利。"
            End If
            ' Both slots must come from 寅戌午 and must differ. Year 寅 with month 午 passes, while
            ' year 午 with month 午 fails the final guard.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "午") And _
                (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午") And _
                (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "庚子日甲申时生，年月支是寅午戌，是平常的命。"
            End If
            ' A 申 or 酉 month also needs 午 somewhere in SplitCharacters(2..5, 2). Without it the
            ' clause about running a fire cycle is skipped even in an autumn month.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" _
                Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "庚子日甲申时生，逢申酉月，行火运，命主贵显。"
            End If
        End If
        ' A 巳 or 午 month adds the fire clause. The 卯/亥 clause needs the two branches split across
        ' year and month in either order, so two 卯 slots do not count.
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚子日乙酉时生，命主富裕。月通火气，命主贵显；如果不通，便是平常的命。通运，也" &
                 "称心合意。逢年月是卯亥的，命主镇抚一方。另一种认为命主将破损祖业，刑伤凶险。"
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD = BaziChart.TextD & "月通火气，命主贵显。"
            End If
            If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "逢年月是卯亥的，命主镇抚一方。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚子日丙戌时生，春天生，是偏官用财，吉利。夏天生，煞旺身衰，命主凶恶残暴。秋天生，" &
                 "身与煞都旺盛。逢巳酉丑月，行西方运，是佩带金印，穿紫衣的贵命。碰上寅亥子月，金绝病死，命主大都" &
                 "贫困。另一种认为命主将会聋哑，被犬狼咬。"
            ' Spring, summer and winter each depend only on the month slot. Autumn below adds a
            ' second requirement.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丙戌时生，春天生，是偏官用财，吉利。"
            End If
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丙戌时生，夏天生，煞旺身衰，命主个性暴躁。"
            End If
            ' An autumn month qualifies only if 酉 also appears in SplitCharacters(2..5, 2). A 申
            ' month without that 酉 gets no seasonal sentence at all, unlike the other three
            ' seasons.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丙戌时生，秋天生，身与煞都旺盛，行西方运，显贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚子日丙戌时生，冬天生，此命一般，预防被犬狼咬伤。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚子" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚子日丁亥时生，显贵。逢申子辰月，伤官，劳碌。碰上卯月，行金火运，官至五六品，" &
                 "贵显。"
            ' 申, 子 and 辰 are matched one at a time in the month slot. No second slot needs to
            ' complete the group.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "逢申子辰月，伤官，劳碌。"
            End If
            ' A 卯 month must be paired with 未 in one of SplitCharacters(2..5, 2) before the
            ' official-rank sentence is added.
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "碰上卯月，行金火运，官运不错，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚寅日丙子时生，春天生，带财带煞，如行金水运，将是金印紫绶的贵命。夏天生，七煞旺" &
                 "盛，是大贵的命。秋天生，自身强旺，必须行南运，才贵。冬天生，身与鬼都衰弱，是平常的命。碰上年月的" &
                 "地支纯粹是午字的，命主位至公卿。逢壬子，食前煞后随；如在冬至后出生，因为丙火有气，命主将贵及人" &
                 "臣。忌癸酉月生，破败，命主有凶险。逢辛亥月，命主有血光之灾。遇上甲子月生，夭折。"
            ' The spring test is uneven: a 寅 month qualifies on its own, while a 卯 month also
            ' needs 戌 in SplitCharacters(2..5, 2). Month 寅 always adds the sentence, but month 卯
            ' with no 戌 there adds nothing.
            If BaziChart.PillarNames(4) = "寅" Or (BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌")) Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，春天生，带财带煞，行金水运，贵命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，夏天生，七煞旺盛，是大贵的命。"
            End If
            ' An autumn month needs 午 in SplitCharacters(2..5, 2). Summer and winter below depend
            ' on the month slot alone.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，秋天生，自身强旺，行南运，命贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，冬天生，身与官都衰弱，平常之命。"
            End If
            ' Both slots must be 午. This test is independent of the summer test, so year 午 with
            ' month 午 adds both the summer sentence and this one.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，年月地支纯粹是午，命主大贵。"
            End If
            ' Any of the three whole month pillars adds the warning. It can stack with the
            ' seasonal clauses, for example a 甲子 month adds both the winter sentence and this one.
            If FourPillarsChart.PillarGanZhi(2) = "癸酉" Or FourPillarsChart.PillarGanZhi(2) = "辛亥" Or FourPillarsChart.PillarGanZhi(2) = "甲子" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙子时生，生于癸酉月、辛亥月、甲子月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "庚寅日丁丑时生，是首领的命。逢寅卯午未亥月生，是清秀高命。行午未运，也是贵显的" &
                 "命。通火土年月，贵显。"
            ' Five month branches qualify, checked in the month slot only.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Or _
                BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "寅卯午未亥月生，是清秀的好命。"
            End If
            ' The four comparisons are joined with Or, so one slot whose element is 土 or 火 is
            ' enough. This differs from the 庚辰-hour test under 庚寅, where both slots must qualify.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火" Or _
                LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
                BaziChart.TextD = BaziChart.TextD & "通火土年月，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚寅日戊寅时生，月通大局或者秋天生，又行身旺运，贵显。逢庚子月，自死。年柱见辛酉，" &
                 "命主贫困夭折，身患残疾。自身衰弱见丙火，太旺，情况同前论。"
            ' An autumn month must be joined by 酉 in SplitCharacters(2..5, 2), the same gating
            ' used for autumn under 庚子/丙戌.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日戊寅时生，秋天生，又行身旺运，贵显。"
            End If
            ' The month pillar must be exactly 庚子. This test and the year-pillar test below use
            ' PillarGanZhi(2) and PillarGanZhi(1) respectively, and both can fire together.
            If FourPillarsChart.PillarGanZhi(2) = "庚子" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日戊寅时生，庚子月，此命不吉。"
            End If
            If FourPillarsChart.PillarGanZhi(1) = "辛酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日戊寅时生，年柱见辛酉，此命不吉，身提多病。"
            End If
            ' The comparison is strict: a PillarIndex of -10 does not qualify, -11 does. It must
            ' also coincide with a nonzero TenGodCounts(3).
            If BaZiPatternDeterminer.PillarIndex < -10 And FourPillarsChart.TenGodCounts(3) <> 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日戊寅时生，自身衰弱见丙火，此命不吉，身提多病。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚寅日己卯时生，逢亥卯月，是财星格，命主早荣耀也早退身。逢午戌，是三合官局，天干" &
                 "透出金水，行西方北方运，吉利。"
            ' Either 亥 or 卯 in the month slot is enough. The year slot plays no part.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日己卯时生，逢亥卯月，是财星格，命主早荣耀也早退身。"
            End If
            ' Three parts must all hold: 午 and 戌 split across year and month in either order, 戌
            ' present in SplitCharacters(2..5, 2), and the Or over TenGodInStems(3), (4), (7) and
            ' (8) coming out True.
            If ((BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "戌") _
                Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "午")) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") _
                And (FourPillarsChart.TenGodInStems(3) Or FourPillarsChart.TenGodInStems(4) Or FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日己卯时生，逢午戌，是三合官局，天干透出金水，行西方北方运，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚寅日庚辰时生，是龙虎拱门格。年月通火土者，显贵。八字纯粹是庚辰的，命主位至公侯；" &
                 "不然的话，十分凶险。如果年月碰上木火，再行木火运，命主官至极品。"
            ' Unlike the Or form used under 庚寅/丁丑, both slots must map to 土 or 火. One fire slot
            ' with one water slot passes there but fails here.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火") And _
                (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") Then
                BaziChart.TextD = BaziChart.TextD & "年月通火土，显贵。"
            End If
            ' Both the year and month pillars must be exactly 庚辰. Matching branches alone, such as
            ' 壬辰, do not count.
            If FourPillarsChart.PillarGanZhi(1) = "庚辰" And FourPillarsChart.PillarGanZhi(2) = "庚辰" Then
                BaziChart.TextD = BaziChart.TextD & "年月纯粹是庚辰，富贵双全。"
            End If
            ' Two tally pairs are checked against different thresholds: the first pair must total
            ' at least 3 and the second at least 1, and 辰 must appear in SplitCharacters(2..5, 2).
            ' For example, tallies of 2 and 1 with a second pair of 0 and 1 pass, but 2 and 0
            ' fail.
            If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 3 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 1 _
                And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "年月碰上木火，再行木火运，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚寅日辛巳时生，逢巳酉丑月，身旺，命主贵显。碰上了煞旺身弱的月份，命主贫困。年月" &
                 "的地支纯粹是申字的，命主大贵。逢亥月生，行东方、南方运，命主有权贵。"
            ' 巳, 酉 and 丑 are tested one at a time in the month slot. No full three-branch set is
            ' required.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日辛巳时生，逢巳酉丑月，身旺，命主贵显。"
            End If
            ' Both slots must be 申.
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日辛巳时生，年月的地支纯粹是申，命主大贵。"
            End If
            ' A 亥 month needs 辰 in SplitCharacters(2..5, 2) as well. The appended sentence names
            ' eastern and southern cycles, and this lookup is the only part of the condition
            ' beyond the month.
            If BaziChart.PillarNames(4) = "亥" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日辛巳时生，逢亥月生，行东方、南方运，命主有权贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚寅日壬午时生，逢辰戌丑未巳申酉月，自身强旺，都显贵。逢寅午，火旺，运气再碰上，" &
                 "命主寿命短促，不然也是残疾。"
            ' Seven month branches are accepted, namely the four earth branches plus 巳, 申 and 酉.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Or _
                BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未" Or _
                BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日壬午时生，逢辰戌丑未巳申酉月，自身强旺，显贵。"
            End If
            ' Only 寅 or 午 in the month slot, together with 辰 in SplitCharacters(2..5, 2), triggers
            ' the cautionary sentence. A 寅 month without 辰 there adds nothing.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日壬午时生，逢寅午月，火旺，大运再碰上，命主不利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚寅日癸未时生，显贵。逢辰戌丑未月，是高命。夏天生，富裕；岁运相同。逢巳酉申月，" &
                 "自身强旺，命主大贵。"
            ' These month tests overlap. A 巳 month adds both the summer sentence and the 巳酉申
            ' sentence, while a 午 month adds only the summer one.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "未" Or _
                BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "逢辰戌丑未月，是好命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "夏天生，富裕。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "逢辰戌丑未月，逢巳酉申月，自身强旺，命主大贵。"
            End If
        End If
        ' A 寅 or 亥 month adds the single clause. Any other month leaves TextD unchanged for this
        ' pair.
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚寅日甲申时生，逢寅亥月，命主官至三品。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日甲申时生，逢寅亥月，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚寅日乙酉时生，刑伤。逢寅午戌，吉利。碰上申子，命主凶恶残暴。"
            ' The two month sets are disjoint, so at most one of the two sentences is added.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日乙酉时生，逢寅午戌月，吉利。"
            End If
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日乙酉时生，逢申子月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚寅日丙戌时生，碰上申子辰月，偏官有制伏，吉利。秋天生，身与煞都旺盛，命主有禄" &
                 "有权。地支纯粹是午字的，孤独贫困，无依无靠，不然，也是残疾。逢丑午，行西方、南方运，是公卿以上" &
                 "的贵人。地支纯粹是寅字的，也贵显。"
            ' A 申 month satisfies both this autumn test and the 申子辰 test below, so it adds two
            ' sentences. A 酉 month adds only the first.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙戌时生，秋天生，身与煞都旺盛，命主有禄有权。"
            End If
            If BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙戌时生，碰上申子辰月，偏官有制伏，吉利。"
            End If
            ' Both slots 午 and both slots 寅 are mutually exclusive, so at most one of these two
            ' clauses fires.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙戌时生，年月地支是午，此命一般。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙戌时生，年月地支是寅，贵显。"
            End If
            ' 午 and 丑 must be split across the two slots in either order, with 未 also present in
            ' SplitCharacters(2..5, 2).
            If ((BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "丑") Or _
                (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "午")) And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "庚寅日丙戌时生，年月丑午，行西方、南方运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚寅" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚寅日丁亥时生，命运平常，起初贫困，中年秀丽，晚年富裕强旺。碰上年月是辰戌的，贵显。" &
                 "逢年月是申酉亥卯巳午的，天干透出乙巳的，是大贵的命。"
            ' 辰 and 戌 must occupy both slots, one each, in either order.
            If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or _
                (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "年月是辰戌，贵显。"
            End If
            ' A stem slot, PillarNames(1) or PillarNames(3), must be 乙. The two branch slots must
            ' both come from 申酉亥午巳卯 and must differ, so year 申 with month 酉 passes while 申 with 申
            ' is rejected.
            If (BaziChart.PillarNames(1) = "乙" Or BaziChart.PillarNames(3) = "乙") And (BaziChart.PillarNames(2) = "申" Or _
                BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "巳" Or _
                BaziChart.PillarNames(2) = "卯") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or _
                BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "卯") And _
                (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月是申酉亥卯巳午，天干透出乙，是大贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚辰日丙子时生，月通木火气，行西方运，妙不可言。逢乙巳月，破败、刑伤。丁酉月" &
                 "生，旺中有刑，命主有凶险。碰上己丑月，破败，有凶险。"
            ' The month element must be 木 or 火, and 酉 must appear in SplitCharacters(2..5, 2).
            ' Neither condition suffices alone.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And _
                (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丙子时生，月通木火气，行西方运，显贵。"
            End If
            ' One of three exact month pillars adds the warning, independently of the element test
            ' above.
            If FourPillarsChart.PillarGanZhi(2) = "乙巳" Or FourPillarsChart.PillarGanZhi(2) = "丁酉" Or FourPillarsChart.PillarGanZhi(2) = "己丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丙子时生，乙巳月、丁酉月、己丑月，此命一般。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "庚辰日丁丑时生，逢丑月生，富裕但寿命短促。逢巳，命主将做进侍，是大贵的命。如果" &
                 "通火旺土生月，是贵命；如果得不到，行运碰上了，也富裕，有名誉。"
            ' 丑 and 巳 months each add their own sentence. The element test below is separate and
            ' can add a second sentence for the same month, depending on what GetBranchElement
            ' returns for it.
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁丑时生，逢丑月生，富裕。"
            End If
            If BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁丑时生，逢巳月，是大贵的命。"
            End If
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁丑时生，月通火土，贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚辰日戊寅时生，春夏生，天干透出丙丁，行身旺运，贵显。"
            ' All three parts must hold: a spring or summer month, the Or of TenGodInStems(1) and
            ' TenGodInStems(2) coming out True, and 酉 present in SplitCharacters(2..5, 2).
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" _
                Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInStems(2)) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日戊寅时生，春夏生，天干透出丙丁，行身旺运，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚辰日己卯时生，命主孤独。如果年月通木气以及自身有依托的，贵显。"
            ' One slot must map to 金 and the other to 木, in either order. Two 木 slots fail, even
            ' though the passage speaks only of wood.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") Or _
                (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "木" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金") Then
                BaziChart.TextD = BaziChart.TextD & "年月通木气以及自身有依托，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚辰日庚辰时生，是魁罡，年月如果不见财官与戌字，命主显贵；如果有冲、破，富裕。" &
                 "逢年月是申子的，作井栏斜叉格论，行西方南方运，吉利。八字纯粹是庚辰，庚申或者是乙酉化金通无火气的，" &
                 "是凶徒小人。另一说以为是刑。"
            ' This is read as TwelveStageCounts(11) = 0 And (sum of four tallies) = 0, because +
            ' binds tighter than = and = tighter than And. Any nonzero tally suppresses the
            ' sentence.
            If FourPillarsChart.TwelveStageCounts(11) = 0 And StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日庚辰时生，是魁罡，年月不见财官与戌字，命主显贵。"
            End If
            ' 戌 in either the year or the month slot is enough. This test does not exclude the
            ' previous one, so both can be added.
            If BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日庚辰时生，有冲、破，富裕。"
            End If
            ' 申 and 子 must be split across the two slots in either order, and 未 must appear in
            ' SplitCharacters(2..5, 2).
            If ((BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申")) And _
                (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日庚辰时生，年月是申子的，作井栏斜叉格论，行西方南方运，吉利。"
            End If
            ' Each of the year and month pillars must be one of the three listed, and repeats are
            ' allowed. Year 庚辰 with month 庚辰 passes, as does year 乙酉 with month 庚申.
            If (FourPillarsChart.PillarGanZhi(1) = "庚辰" Or FourPillarsChart.PillarGanZhi(1) = "庚申" Or FourPillarsChart.PillarGanZhi(1) = "乙酉") And _
                (FourPillarsChart.PillarGanZhi(2) = "庚辰" Or FourPillarsChart.PillarGanZhi(2) = "庚申" Or FourPillarsChart.PillarGanZhi(2) = "乙酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日庚辰时生，年月是庚辰、庚申、乙酉，此命不吉裕。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚辰日辛巳时生，命运终究不顺利。年月不见财，是高命。通木气，行西方、南方运，逢" &
                 "未申，行东方、北方运，都贵显。另一说认为这是先无后有之命。"
            ' The two tallies must both be zero, since their sum is compared with zero. The same
            ' sum is tested as nonzero under 庚戌/辛巳, where it has the opposite effect.
            If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 Then
                BaziChart.TextD = BaziChart.TextD & "年月不见财，是好命。"
            End If
            ' A 寅 or 卯 month is paired with 未 in SplitCharacters(2..5, 2). The next test pairs a 未
            ' or 申 month with 丑 there.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "月通木气，行西方、南方运，显贵。"
            End If
            If (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then
                BaziChart.TextD = BaziChart.TextD & "月支是未申，行东方、北方运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚辰日壬午时生，食神旺盛，命主善饮食，有品行，发福即死。"
            ' The single clause for 庚辰/壬午 depends only on the same two tallies summing to zero. No
            ' month or year slot is read.
            If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 = 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日壬午时生，食神旺盛，命主善饮食，有品行，能发福。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚辰日癸未时生，是魁罡照临。逢辰土中有戊土制癸水，年月中无丁火，命主显贵。逢卯" &
                 "月生，行金水运，命主官至七品，贵显。"
            ' Only TenGodCounts(4) is tested. The condition about earth restraining water that the
            ' passage mentions is not checked, so any chart with that count at zero gets the
            ' sentence.
            If FourPillarsChart.TenGodCounts(4) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "年月中无丁火，命主显贵。"
            End If
            ' A 卯 month also needs 戌 in SplitCharacters(2..5, 2).
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "卯月生，行金水运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚辰日甲申时生，是魁罡照临，时支逢申，又是归禄，都不喜欢见财官，命柱中无寅午戌丙" &
                 "丁字，命主贵显。"
            ' Five counters must sum to zero. A single one of them at 1 withholds the sentence.
            If FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(11) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "命柱中无寅午戌丙丁字，命主贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚辰日乙酉时生，刑伤。碰上年月地支是寅卯午未的，命主官至二品。逢戌亥，是大贵" &
                 "的命。《神白经》说：乙庚化金，命主福份深厚。"
            ' Both slots must come from 寅卯午未 and must differ. Year 寅 with month 卯 passes, while 寅
            ' with 寅 does not.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "午" Or _
                BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or _
                BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> _
                BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月地支是寅卯午未，命主官运亨通。"
            End If
            ' 戌 and 亥 must be split across the two slots in either order. Because these branches
            ' lie outside the set above, at most one of the two clauses fires.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "亥") Or _
                (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "年月地支是戌亥，是大贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚辰日丙戌时生，辰日戌时相冲，忧伤妻子。月通金水气，贵显。木火气重的，命主艰难辛" &
                 "苦，贫困夭折或者残疾。"
            ' A month mapping to 金 or 水 qualifies only when the year and month branches differ. A
            ' chart with both slots 申 gets no sentence.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水") _
                And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "月通金水气，贵显。"
            End If
            ' A 木 or 火 month also needs the four tallies to total at least 3. For example, 1+1+1+0
            ' passes and 1+1+0+0 fails.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And _
                (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 3 Then
                BaziChart.TextD = BaziChart.TextD & "木火气重的，命主艰难辛苦。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚辰日丁亥时生，地支纯粹是未字的，显赫发达。碰上巳午，行西方、北方运，配金印紫" &
                 "绶，官至御史。碰上亥、卯，佩带金印紫绶，有权力。逢申月生，是建禄，吉利。"
            ' Both slots must be 未. The three tests after this one are independent of it and of
            ' each other.
            If BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁亥时生，年月地支纯粹是未，显赫发达。"
            End If
            ' A 巳 or 午 month must be paired with 戌 in SplitCharacters(2..5, 2).
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁亥时生，月支是巳午，行西方、北方运，官运亨通。"
            End If
            ' 亥 and 卯 may be in either order.
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥") Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁亥时生，亥、卯月，有职有权。"
            End If
            ' A 申 month in the month slot alone adds the 建禄 sentence.
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚辰日丁亥时生，申月生，是建禄，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚午日丙子时生，贵显。子时午日相冲，忧伤妻子儿女；最好行西方、南方运，那将是三" &
                 "四品的御史。秋天生，丙火无气，生儿育女困难。忌的是己巳月，碰上了破损祖业，凶险。逢己亥月，将被抢" &
                 "劫盗窃，有凶险。逢癸丑月，孤独。"
            ' No slot of PillarNames is checked here. Any 未 in SplitCharacters(2..5, 2) adds the
            ' clause, whatever the birth month.
            If FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "行西方、南方运，官运亨通。"
            End If
            ' The autumn clause and the bad-month clause below are independent. A 己亥 month has a 亥
            ' branch, so it adds only the latter.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "秋天生，丙火无气，生儿育女困难。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "己亥" Or FourPillarsChart.PillarGanZhi(2) = "癸丑" Then
                BaziChart.TextD = BaziChart.TextD & "生于己巳月、己亥月、癸丑月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "庚午日丁丑时生，如果通土月气，便贵显；如果不通，也富裕，有名声。"
            ' The two tests are exact complements, so this pair always adds exactly one of the two
            ' sentences. The element of the month slot alone decides which.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日丁丑时生，通土月气，贵显。"
            End If
            If Not LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日丁丑时生，不通土月气，富裕，有名声。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚午日戊寅时生，逢寅午戌月，是金衰火旺，命主当身带残疾。逢地支纯粹是寅字的，命主" &
                 "反而极贵。秋天生，金旺盛，命主大多贵显，但忌时柱碰上亡劫，亡劫克制自身，则凶险。"
            ' These tests overlap. Year 寅 with month 寅 adds both the fire-month sentence and the
            ' pure-寅 sentence, even though PendingText presents them as opposites.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日戊寅时生，逢寅午戌月，是金衰火旺，命主身体不良。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日戊寅时生，年月支都是寅，显贵。"
            End If
            ' 申 and 酉 lie outside 寅午戌, so this autumn clause never stacks with the fire-month
            ' clause above.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日戊寅时生，秋天生，金旺盛，命主大多贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚午日己卯时生，刑伤破损。逢申子辰巳酉丑，都行东南运，贵显。逢寅午戌亥卯未，必" &
                 "须行西方北方运才好。"
            ' The two month sets here split all twelve branches, six each. Each set also needs its
            ' own marker in SplitCharacters(2..5, 2): 辰 for this set and 戌 for the next.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "酉" Or _
                BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑") _
                And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "申子辰巳酉丑月生，行东南运，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "卯" Or _
                BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未") _
                And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "寅午戌亥卯未月生，行西方北方运好。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚午日庚辰时生，是自刑，金神入火乡。逢申月生，行火木运，官可至六品。"
            ' Both a 申 month and 辰 in SplitCharacters(2..5, 2) are required.
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "申月生，行火木运，官运不错。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚午日辛巳时生，逢年月是巳午卯的，命主举进士，官御史。逢巳申酉戌，行土木运，是" &
                 "侯伯命。"
            ' Both slots must come from 巳午卯 and differ. The second test shares 巳, so year 巳 with
            ' month 申 can pass it but not this one.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "卯") And _
                (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "卯") _
                And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "庚午日辛巳时生，年月是巳午卯，命主官运亨通。"
            End If
            ' Four conditions are joined with And: both slots from 巳申酉戌, the slots different, and
            ' 卯 present in SplitCharacters(2..5, 2).
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or _
                BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "申" Or _
                BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) _
                And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "庚午日辛巳时生，年月是巳申酉戌，行土木运，富贵双全。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚午日壬午时生，逢寅午戌月，金柔火旺，畏缩成残疾。逢亥子午月，行木火运，贵显。"
            ' The two month sets are disjoint. The second also needs 辰 in SplitCharacters(2..5,
            ' 2), so a 亥 or 子 month without it adds nothing.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚午日壬午时生，逢寅午戌月，金柔火旺，命主身体不好。"
            End If
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚午日壬午时生，亥子月生，行木火运，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚午日癸未时生，显贵。逢年月是酉申巳亥的，命主总领军队，官至二品，先任虚职，后" &
                 "有实权。"
            ' Both slots must come from 亥酉巳申 and must differ. Year 酉 with month 申 passes, while 酉
            ' with 酉 is rejected.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "巳" Or _
                BaziChart.PillarNames(2) = "申") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "酉" Or _
                BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "申") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "逢年月是酉申巳亥，命主从事武职有大发展。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚午日甲申时生，贵显。如果通身旺月，八字中无丙巳寅午丁字，便是伤破，命主贵显。"
            ' The line is parsed as (month 酉 or 申) And (sum of five counters = 0), because the
            ' arithmetic and = bind before the final And. Any nonzero counter blocks it even in an
            ' autumn month.
            If (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申") And _
                FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(6) + FourPillarsChart.TwelveStageCounts(7) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "通身旺月，八字中无丙巳寅午丁，命主贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚午日乙酉时生，刑伤，是中贵。碰上寅午戌亥卯未二局，命主显贵。逢巳，也吉利。"
            ' Only 寅 and 戌 split across the two slots, in either order, are accepted. 午 is not
            ' consulted, and neither is the wood group named in PendingText.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "寅") Or (BaziChart.PillarNames(2) = "寅" And _
                BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "寅午戌亥合局，命主显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚午日丙戌时生，逢申酉亥丑，命主富裕，贵至三品。碰上巳午未申，透出壬字，行北方" &
                 "运，命主官至卿相，年寿绵长。"
            ' Both slots must come from 申酉亥丑 and differ. Year 申 with month 申 is excluded by the
            ' guard.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "亥" Or _
                BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or _
                BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "庚午日丙戌时生，年月是申酉亥丑，命主富裕，官运亨通。"
            End If
            ' Five conditions must all hold. Both slots must come from 申巳午未 and differ, a stem
            ' slot must be 壬, and 子 must appear in SplitCharacters(2..5, 2).
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or _
                BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "巳" Or _
                BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) _
                And (BaziChart.PillarNames(1) = "壬" Or BaziChart.PillarNames(3) = "壬") And _
                (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "庚午日丙戌时生，年月是巳午未申，透出壬字，行北方运，命主官至卿相，年寿绵长。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚午" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚午日丁亥时生，显贵。逢辰戌丑未月，土能生金，命主荣耀显达。碰上申酉丑月，行" &
                 "木火运，官至极品。"
            ' An 丑 month can pass both this earth test and the next test when 辰 is present in
            ' SplitCharacters(2..5, 2), adding two sentences.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or _
                BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "逢辰戌丑未月，土能生金，命主荣耀显达。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And _
                (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "逢申酉丑月，行木火运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚申日丙子时生，逢申月，生于土厚的地方，命主贵显。碰上年月是辰、未的，行西方金" &
                 "运，方才吉利。逢辛巳月，凶险刑伤。辛亥月生，孤独夭折。"
            ' A 申 month alone adds the first clause. The next test needs 辰 and 未 split across the
            ' two slots in either order, plus 酉 in SplitCharacters(2..5, 2).
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丙子时生，逢申月，生于土厚的地方，命主贵显。"
            End If
            If ((BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And _
                BaziChart.PillarNames(4) = "辰")) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丙子时生，年月是辰、未，行西方金运，吉利。"
            End If
            ' Only the whole month pillars 辛巳 or 辛亥 qualify. Other 巳 or 亥 months do not add the
            ' warning.
            If FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "辛亥" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丙子时生，辛巳月、辛亥月生，命主不利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "庚申日丁丑时生，逢丑月生，行金火运，命主官至极品。逢辰巳午未月，是官印两旺，贵显。" &
                 "逢申酉，自身太旺，一定要行木火运。逢寅卯，财太旺，一定要行金水运。逢亥子，是金寒水冷，一定要行火" &
                 "土运，方才贵显。"
            ' Each seasonal case for 庚申/丁丑 is paired with its own marker in SplitCharacters(2..5,
            ' 2): 未 for 丑, 辰 for 申酉, 巳 for 亥子 and 戌 for 寅卯. The 辰巳午未 test alone needs no marker.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁丑时生，逢丑月生，行金火运，命主官运亨通。"
            End If
            ' 辰, 巳, 午 and 未 in the month slot add this sentence with no further condition.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or _
                BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁丑时生，逢辰巳午未月生，官印两旺，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁丑时生，逢申酉月生，自身太旺，行木火运，吉利。"
            End If
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁丑时生，逢亥子月生，金寒水冷，行火土运，吉利。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁丑时生，逢寅卯月生，财太旺，行金水运，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚申日戊寅时生，时日并冲，忧伤妻子。逢寅卯辰月，行火金运，命主是侯、伯之命。春月" &
                 "生，行西南运，命主大贵。寅月生，即使显贵，也不长久。另一种说法认为是先刑或吉。"
            ' Both tests look for 未 in SplitCharacters(2..5, 2). A 寅 or 卯 month with it adds both
            ' sentences, while a 辰 month with it adds only the first.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰") And _
                (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" _
                Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "逢寅卯辰月，行火金运，命主大贵。"
            End If
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "未" _
                Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "春月生，行西南运，命主大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚申日己卯时生，卯月生，是财星格，不贵也富。逢年月是丑巳的，命主将是翰林清贵，" &
                 "官至亚卿。另一种说法认为命主少年时贫困，中年有小灾，克妻伤子。"
            ' A 卯 month adds the first clause. 丑 and 巳 must be split across the two slots, in
            ' either order, for the second.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日己卯时生，卯月生，是财星格，不贵也富。"
            End If
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(2) = "巳" And _
                BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日己卯时生，年月是丑巳，命主学识渊博。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚申日庚辰时生，逢年月是子申的，入井栏斜叉格，命柱与行运不逢丙丁巳午字，命主显贵。" &
                 "八字纯粹是庚申、庚辰的，行西方、北方、东方运、任武职，官至极品。 "
            ' This reads as (the 子/申 pair in either order) And (four counters summing to zero).
            ' One nonzero counter cancels the clause even when the pair is present.
            If ((BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(2) = "申" And _
                BaziChart.PillarNames(4) = "子")) And FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(6) + _
                FourPillarsChart.TwelveStageCounts(7) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚申日庚辰时生，年月是子申，入井栏斜叉格，命柱与行运不逢丙丁巳午字，命主显贵。"
            End If
            ' The year pillar may be 庚申 or 庚辰, but the month pillar must be 庚辰. Year 庚辰 with month
            ' 庚申 does not qualify.
            If (FourPillarsChart.PillarGanZhi(1) = "庚申" Or FourPillarsChart.PillarGanZhi(1) = "庚辰") And FourPillarsChart.PillarGanZhi(2) = "庚辰" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日庚辰时生，八字纯粹是庚申、庚辰，命主大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚申日辛巳时生，刑伤。逢巳酉丑月生，特别通达。春夏生，木火旺盛，财官得地，吉利。" &
                 "逢辰戌丑未，是印绶，行南方运，命主贵显。"
            ' A 巳 month satisfies both this test and the spring-summer test below, adding two
            ' sentences. A 酉 or 丑 month adds only this one.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "逢巳酉丑月生，特别通达。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Or _
                BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "春夏生，木火旺盛，财官得地，吉利。"
            End If
            ' An earth month also needs 午 in SplitCharacters(2..5, 2) before the seal clause is
            ' added.
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or _
                BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "逢辰戌丑未，是印绶，行南方运，命主贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚申日壬午时生，禄与驿马同乡，最吉利。如果碰上年月是午未的，命主位至台阁。逢卯" &
                 "辰巳，命主贵显。戌月生，行火土运，命主不过任清闲冷落的官职。"
            ' 午 and 未 must be split across the two slots in either order. The next test requires
            ' two different branches from 卯辰巳.
            If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And _
                BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "逢年月是午未，命主官运亨通。"
            End If
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "卯") And _
                (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯") _
                And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "逢年月是卯辰巳，命主贵显。"
            End If
            ' A 戌 month must be paired with 午 in SplitCharacters(2..5, 2).
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "戌月生，行火土运，命主可任清闲之职。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚申日癸未时生，逢酉月，命主任武职而贵。初年被剥权。碰上年月是寅午戌、申子辰二" &
                 "局相参的，贵显。"
            ' A 酉 month is the only single-slot test for this pair. The two tests after it require
            ' two different branches in the year and month slots.
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日癸未时生，逢酉月，命主任武职而贵。"
            End If
            ' Only 子 and 辰 are checked, in either order. 申 is not required in either slot, since
            ' the day branch of 庚申 already supplies it.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And _
                BaziChart.PillarNames(4) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日癸未时生，八字申子辰合局，贵显。"
            End If
            ' Both slots must come from 寅午戌 and differ, so any two distinct members of that group
            ' pass.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And _
                (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") _
                And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "庚申日癸未时生，八字寅午戌合局，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚申日甲申时生，贵显。八字中无卯午未戌丙丁字，贵显。逢子丑月生，行金水运，文贵。" &
                 "其他见庚申甲申是专禄归禄。坚金如果没有火便不能锻炼，所以巳午戌月生，大都显贵。看归禄有七种方法，" &
                 "不要厌烦。生于财月的，最吉利。"
            ' Six counters must sum to zero. This set differs from the one used under 庚午/甲申.
            If FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) + FourPillarsChart.TwelveStageCounts(4) + FourPillarsChart.TwelveStageCounts(7) + FourPillarsChart.TwelveStageCounts(8) + _
                FourPillarsChart.TwelveStageCounts(11) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "八字中无卯午未戌丙丁，贵显。"
            End If
            ' A 子 or 丑 month also needs 戌 in SplitCharacters(2..5, 2). The 巳午戌 test below reads
            ' the month slot only.
            If (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "逢子丑月生，行金水运，文贵。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "巳午戌月生，大都显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚申日乙酉时生，真刑伤。碰上寅午戌，是大贵的命。逢巳酉丑，是中贵。碰上申子辰，" &
                 "命主富裕。逢亥卯未，命主凋零。另一说认为有财，吉利。"
            ' The four month groups together cover all twelve branches without overlap. Whenever
            ' the month slot holds a branch, exactly one of these four sentences is added.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日乙酉时生，寅午戌月生，是大贵的命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日乙酉时生，巳酉丑月生，是中贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日乙酉时生，申子辰月生，命主富裕。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日乙酉时生，亥卯未月生，有财，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚申日丙戌时生，碰上年月是戌亥的，行东方南方运，显贵。申月生，是大贵的命。"
            ' 戌 and 亥 must be split across the two slots in either order, and 辰 must appear in
            ' SplitCharacters(2..5, 2). A 申 month is tested separately below.
            If ((BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "亥") Or (BaziChart.PillarNames(2) = "亥" And _
                BaziChart.PillarNames(4) = "戌")) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丙戌时生，年月是戌亥，行东方南方运，显贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丙戌时生，申月生，是大贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚申" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚申日丁亥时生，秋天生，行南方运，贵显；如果行北方运，是平常的命。"
            ' Both tests need an autumn month. One looks for 午 and the other for 子 in
            ' SplitCharacters(2..5, 2), so if both markers are present, both sentences are added,
            ' even though the passage presents them as alternatives.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁亥时生，秋天生，行南方运，贵显。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "庚申日丁亥时生，秋天生，行北方运，是平常的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "丙子" Then
            PendingText = "庚戌日丙子时生，春夏生，行西方南方运；秋月生，行木火运，都贵显。忌的是己巳月，碰" &
                 "上了，凶险、破败。乙亥月生，官灾多，凶险、刑伤。逢己巳月，破败，命主有凶险。戊戌月生，命主恶死。"
            ' The spring-summer case is gated on 未 in SplitCharacters(2..5, 2), and the autumn
            ' case on 辰.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or _
                BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙子时生，春夏生，行西方南方运，显贵。"
            End If
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙子时生，秋月生，行木火运，贵显。"
            End If
            ' Three exact month pillars add the warning, independently of the seasonal tests
            ' above.
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "乙亥" Or FourPillarsChart.PillarGanZhi(2) = "戊戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙子时生，生于己巳月、乙亥月、戊戌月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
            PendingText = "庚戌日丁丑时生，春天生，财旺；夏天生，官旺；秋天生，平淡无奇；冬天生，无力。"
            ' The four seasonal groups are disjoint, so at most one sentence is added. The earth
            ' months 辰, 未, 戌 and 丑 add none.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁丑时生，春天生，财旺。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁丑时生，夏天生，官旺。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁丑时生，秋天生，平淡无奇。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁丑时生，冬天生，无力。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
            PendingText = "庚戌日戊寅时生，显贵。戌月生，是杂气财官印绶，命主贵显。逢庚辰年、己卯月的，是候" &
                 "、伯的命。"
            ' A 戌 month adds the first clause. The second needs the year pillar to be exactly 庚辰
            ' and the month pillar exactly 己卯.
            If BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "戌月生，是杂气财官印绶，命主贵显。"
            End If
            If FourPillarsChart.PillarGanZhi(1) = "庚辰" And FourPillarsChart.PillarGanZhi(2) = "己卯" Then
                BaziChart.TextD = BaziChart.TextD & "逢庚辰年、己卯月的，富贵之命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "己卯" Then
            PendingText = "庚戌日己卯时生，少时孤独，母亲出身低贱，中年显贵。逢卯酉辰戌月，命主官至公卿。"
            ' Any of four single month branches adds the clause. The year slot is not read.
            If (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "逢卯酉辰戌月，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
            PendingText = "庚戌日庚辰时生，是魁罡，生于土厚的地方，命主官高禄重。逢子月，行西南运，命主显" &
                 "贵。逢年月是寅辰的，是平常的命。"
            ' A 子 month must be paired with 未 in SplitCharacters(2..5, 2). The 寅/辰 test takes
            ' either order across the two slots.
            If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "逢子月，行西南运，命主显贵。"
            End If
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And _
                BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD = BaziChart.TextD & "年月是寅辰，是平常的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
            PendingText = "庚戌日辛巳时生，年月碰上财，吉利。逢午未、行东方、南方运，是文职掌权，恐怕没有" &
                 "好结果。逢寅申，命主为翰林宰相；如果行火运，也很难善终。"
            ' This is the inverse of the zero test used for 庚辰/辛巳: a nonzero sum of the two
            ' tallies adds the clause. For example, 0+1 passes and 0+0 does not.
            If StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30 <> 0 Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日辛巳时生，年月碰上财，吉利。"
            End If
            ' A 午 or 未 month needs 辰 in SplitCharacters(2..5, 2). The 寅/申 test below reads the
            ' month slot only.
            If (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日辛巳时生，逢午未月生、行东方南方运，从文职可掌权。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日辛巳时生，寅申月生，命主官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "壬午" Then
            PendingText = "庚戌日壬午时生，逢卯月生，是正财，吉利。未月生，是杂气财官，命主贵显。逢辰丑月，" &
                 "相同。"
            ' 卯 and the three-branch set 未辰丑 are disjoint, so at most one sentence is added for
            ' this pair.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日壬午时生，逢卯月生，是正财，吉利。"
            End If
            If BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日壬午时生，未辰丑月生，是杂气财官，命主贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "癸未" Then
            PendingText = "庚戌日癸未时生，逢戌月，行东方运，贵显。碰上辰月卯年，大贵。秋天生最吉利。夏" &
                 "天生，必须行西北运，方才吉利。"
            ' A 戌 month needs 卯 in SplitCharacters(2..5, 2).
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日癸未时生，逢戌月，行东方运，贵显。"
            End If
            ' The order is fixed: the year slot must be 卯 and the month slot 辰. The reverse does
            ' not qualify.
            If BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日癸未时生，卯年辰月生，大贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日癸未时生，秋天生最吉利。"
            End If
            ' A summer month needs 戌 in SplitCharacters(2..5, 2). The autumn test above needs
            ' nothing beyond a 申 or 酉 month.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日癸未时生，夏天生，行西北运，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "甲申" Then
            PendingText = "庚戌日甲申时生，逢寅巳午戌月生，妻子贤惠，儿子孝顺，贵显。《神白经》说：金水带印" &
                 "，命主有清闲之福。"
            ' Four month branches qualify, checked in the month slot only.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Or _
                BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日甲申时生，逢寅巳午戌月生，夫妻和睦，子女孝顺，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
            PendingText = "庚戌日乙酉时生，先刑后发。逢寅午戌，官星明朗，命主显贵。碰上亥卯未，命主富裕" &
                 "或者是五六品的贵官。碰上巳酉丑，羊刃旺盛，持掌权力，命主将发迹与疆场，对武职最为适宜。文职碰上了" &
                 "，也将执掌兵权，不过到底遭受羊刃之祸。"
            ' The three month groups are disjoint and cover nine branches. A 申, 子 or 辰 month adds
            ' nothing for this pair.
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "逢寅午戌月，官星明朗，命主显贵。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "逢巳酉丑月，羊刃旺盛，从事武职可执掌权力。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "逢亥卯未月，命主富裕有官职。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
            PendingText = "庚戌日丙戌时生，逢辰戌丑未，印绶生助，吉利。碰上申子辰，偏官有制，贵显。月通金" &
                 "气，不透出壬字，行北方运，贵显。"
            ' A 辰 month passes both this earth test and the 申子辰 test below, adding two sentences.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or _
                BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙戌时生，逢辰戌丑未，印绶生助，吉利。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙戌时生，逢申子辰，偏官有制，贵显。"
            End If
            ' An autumn month also needs TenGodCounts(9) at zero and 子 in SplitCharacters(2..5,
            ' 2). All three conditions must hold.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And FourPillarsChart.TenGodCounts(9) = 0 And _
                (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" _
                Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丙戌时生，月通金气，不透出壬字，行北方运，贵显。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "庚戌" And FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
            PendingText = "庚戌日丁亥时生，逢辰巳午月，是官煞混杂，也主武职贵显。丑月生，行西方运，命主为" &
                 "郎官。辰月生，行西方、北方运，命主主持一方军政。"
            ' A 辰 month adds this sentence, and also the last one when 戌 appears in
            ' SplitCharacters(2..5, 2). A 丑 month is gated on 酉 there instead.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁亥时生，逢辰巳午月，是官煞混杂，从事武职贵显。"
            End If
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁亥时生，丑月生，行西方运，命主为郎官。"
            End If
            If BaziChart.PillarNames(4) = "辰" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or _
                FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then
                BaziChart.TextD = BaziChart.TextD & "庚戌日丁亥时生，辰月生，行西方、北方运，从事武职贵显。"
            End If
        End If
    End Sub
End Module
