' Builds the day-pillar reading for charts whose day pillar, PillarGanZhi(3), has the 甲 stem with
' a 子, 寅, 辰, 午, 申 or 戌 branch, choosing text by the hour pillar in PillarGanZhi(4).
' AppendDayPillarReadings is a flat run of independent If blocks, one per day-and-hour pair, and
' since each pair is distinct at most one block matches a call. A matching block overwrites
' PendingText with a general passage, then appends short sentences to BaziChart.TextD for each
' sub-condition that holds. TextD is only appended to, so its prior content and every chart field
' read here must be set before the call.
Partial Module DayPillarReadings

    ''' <summary>
    ''' Conditions use VB's non-short-circuit And/Or, where And binds tighter than Or, so A And B Or
    ''' C And D groups as (A And B) Or (C And D) and every operand is evaluated. As the appended
    ''' sentences treat them, PillarNames(1) and (2) are the year stem and branch, (3) and (4) the
    ''' month stem and branch, and PillarGanZhi(1) to (4) the year, month, day and hour pillars.
    ''' </summary>
    Public Sub AppendDayPillarReadings()
        ' PendingText receives the whole passage for this day-hour pair, while TextD receives only
        ' the clauses whose conditions hold. PendingText is replaced rather than extended, so
        ' after a call it holds the passage of the last matching block, which is the only matching
        ' block.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "生于甲子日甲子时，入子遥巳格，如果年月柱没有庚申辛酉，而有丑相合，有午相冲，命主离乡别祖，自谋出路，方能兴旺。如果年月支都是寅，却又行申酉运，先是大富，后会破财。年月支有子卯亥未，且行西方运，显贵。生于甲辰月也显贵。生于酉月，当以正官格论，大贵生于巳月或午戌月，衣禄平常。生于午月，甲正处死地，且子午相冲，十分不吉。生于乙卯月或乙巳月，当是违法受刑。"
            ' A 午 year with a 丑 month matches, and so does a 丑 year with a 午 month.
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "八字子与丑合，与午冲，命主在外乡创业，自谋出路，方能兴旺。"
            End If
            ' The sentence needs year and month branches both to be 寅, plus a 申 in column 2 of any
            ' SplitCharacters row from 1 to 4. Example: year 寅, month 寅, row 2 holding 申 adds it;
            ' year 寅, month 卯 does not, whatever the rows hold.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(1, 2) = "申" Or FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申") Then
                BaziChart.TextD = BaziChart.TextD & "八字年月支都是寅，又行申酉运，先是大富，后会破财。"
            End If
            ' Year and month branches must both come from 子卯亥未 and must differ, so year 子 with
            ' month 卯 qualifies but 子 with 子 does not. A 申 in column 2 of any SplitCharacters row
            ' from 2 to 5 is also required; which row holds it does not matter.
            If (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") And (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支有子卯亥未，且行西方运，显贵。"
            End If
            ' PillarNames(3) with PillarNames(4) forms the month pillar, so 甲 plus 辰 is a 甲辰
            ' month; the year pillar plays no part here.
            If BaziChart.PillarNames(3) = "甲" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于甲辰月显贵。"
            End If
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于酉月，当以正官格论，大贵。"
            End If
            ' The 乙 exclusion keeps a 乙巳 month out of this ordinary-fortune line, leaving it to
            ' the 乙巳 rule further down; a single chart cannot trigger both.
            If BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(3) <> "乙" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于巳月，衣禄平常。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于午月，甲正处死地，且子午相冲，十分不吉。"
            End If
            If BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于乙卯月，防止违法受刑。"
            End If
            ' For a 乙巳 month the warning is added only when the year branch is not 子, 亥 or 未.
            ' Example: year 寅 adds it, year 亥 does not.
            If BaziChart.PillarNames(3) = "乙" And BaziChart.PillarNames(4) = "巳" And BaziChart.PillarNames(2) <> "子" And BaziChart.PillarNames(2) <> "亥" And BaziChart.PillarNames(2) <> "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲子时，生于乙巳月，防止违法受刑。"
            End If
        End If
        ' Every test here reads only the month branch, so the six seasonal tests are exclusive and
        ' together cover all twelve branches: 寅卯辰, 巳午未, 申酉戌, then 丑, 亥 and 子 one by one. Exactly
        ' one sentence is therefore appended for any valid month branch.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "生于甲子日乙丑时，以连珠得合论命，主妻子贤能，孩子显贵。如果生于春季，虽说自身健旺，但财富被乙木劫财分夺殆尽。生于夏季，虽然甲木衰微，但金神遭火制伏，因此显贵。生于秋季，任朝廷大官。丑月生最为吉利，亥月或子月生，多有凶灾。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "生于春季，虽说自身健旺，但财富被乙木劫财分夺。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于夏季，虽然甲木衰微，但金神遭火制伏，因此显贵。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "生于秋季，官运很好。"
            End If
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "生于丑月，最为吉利，财运很好。"
            End If
            If BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "生于亥月，一生多灾难。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "生于子月，一生多灾难。"
            End If
        End If
        ' The tests in this block are independent of each other, so one chart can collect several
        ' sentences; for instance a 午 month with no 庚 or 辛 in either stem adds both the stem
        ' sentence and the wood-fire month sentence.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲子日丙寅时生，入日禄归时格，又叫青云得路，如果年干月干没有庚辛金，显贵；如生月通木火气，更为达贵。生于午月，且行东北方运，官至五六品。生于申月，归禄格遇到七煞，主有权有势；如四柱合成水局，衣禄平常。如果年月柱与日时柱相同，此命大贵。"
            ' Both the year stem, PillarNames(1), and the month stem, PillarNames(3), are compared
            ' with 庚 and 辛, and all four inequalities must hold. A single 庚 in either stem
            ' suppresses the sentence.
            If BaziChart.PillarNames(1) <> "庚" And BaziChart.PillarNames(1) <> "辛" And BaziChart.PillarNames(3) <> "庚" And BaziChart.PillarNames(3) <> "辛" Then
                BaziChart.TextD = BaziChart.TextD & "年干月干没有庚辛金，这样的八字显贵。"
            End If
            ' The months 寅, 卯, 巳 and 午 are the ones accepted for this sentence; 辰 and 未 do not
            ' qualify.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "月通木火气，八字显贵。"
            End If
            ' Needs a 午 month plus both a 子 and a 卯 somewhere in column 2 of SplitCharacters rows
            ' 2 to 5, possibly in different rows. Example: 子 in row 3 and 卯 in row 5 qualifies; 子
            ' alone does not.
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "生于午月，且行东北方运，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "生于申月，归禄格遇到七煞，主有权有势。"
            End If
            ' Groups as (year 申 And month 辰) Or (month 申 And year 辰), so the pair matches in
            ' either order. A 申 month with 辰 year also gets the earlier 申-month sentence, giving
            ' two sentences.
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(2) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "四柱合成水局，衣禄平常。"
            End If
            ' Year and month pillars must be 甲子 and 丙寅, the same as the day and hour pillars this
            ' block already requires.
            If FourPillarsChart.PillarGanZhi(1) = "甲子" And FourPillarsChart.PillarGanZhi(2) = "丙寅" Then
                BaziChart.TextD = BaziChart.TextD & "年月柱与日时柱相同，此命大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲子日丁卯时生，此命刻薄吝啬，做事犹豫不决，免不了会伤妻害子，或者死于他乡。生于辰月或戌丑未月，显贵；生于卯月，有凶煞，如果柱中有官星制服，也是吉利的命。"
            ' The four months 辰, 戌, 丑 and 未 share one sentence; a 卯 month falls to the next test
            ' instead, and the two never overlap.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于辰戌丑未月，显贵。"
            End If
            ' The warning is added for every 卯 month, and the softening sentence follows it only
            ' when ElementTally22 plus ElementTally23 is at least 1. Example: tallies 0 and 2
            ' append both sentences, tallies 0 and 0 append just the warning.
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "生于卯月，羊刃太旺，不利。"
                If (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23) >= 1 Then
                    BaziChart.TextD = BaziChart.TextD & "柱中有官杀制伏，可减轻不利因素。"
                End If
            End If
        End If
        ' Both month tests also require a 子 in column 2 of SplitCharacters rows 2 to 5. Since 未
        ' and 酉 months exclude each other, at most one sentence is added; any other month adds
        ' nothing.
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲子日戊辰时生，主过继给异姓他宗的人抚养，这样其妻贤能，其子孝顺，应做好命看。生于未月，且行北方运，显贵。生于酉月，且行北方运，大贵。"
            If BaziChart.PillarNames(4) = "未" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "生于未月，且行北方运，显贵。"
            End If
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "生于酉月，且行北方运，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "甲子日己巳时生，此命祖业凋零，早年贫寒，继后可以致富，妻子勤劳，但小孩任性倔强。年月支为寅未己丑，虽说显贵，但也要防止疾病缠身。年月支是申子辰戌，大贵。"
            ' This sentence depends only on BaziChart.Gender2 being 男; for any other value of
            ' Gender2 nothing is appended here.
            If BaziChart.Gender2 = "男" Then
                BaziChart.TextD = BaziChart.TextD & "妻子勤劳，但小孩任性倔强。"
            End If
            ' Year and month branches must both lie in 寅未巳丑 and differ. This set and the 申子辰戌 set
            ' of the next test share no branch, so at most one of the two sentences can appear.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支为寅未巳丑，虽说显贵，但也要防止疾病缠身。"
            End If
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支为申子辰戌，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲子日庚午时生，时日相冲，忧伤妻子，为平常之命。若是子午年月及寅戌月生，且行西北方运，大吉。"
            ' First group is the unordered 子/午 year-month pair; then both 亥 and 酉 must appear
            ' among column 2 of SplitCharacters rows 2 to 5. Example: year 午, month 子, 亥 in row 2
            ' and 酉 in row 4 passes.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "亥" Or FourPillarsChart.SplitCharacters(3, 2) = "亥" Or FourPillarsChart.SplitCharacters(4, 2) = "亥" Or FourPillarsChart.SplitCharacters(5, 2) = "亥") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "子午年月生，且行西北方运，大吉。"
            End If
            ' Applies the same 亥-and-酉 requirement to a 寅 or 戌 month. It cannot coincide with the
            ' previous test, because that one needs a 子 or 午 month.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "亥" Or FourPillarsChart.SplitCharacters(3, 2) = "亥" Or FourPillarsChart.SplitCharacters(4, 2) = "亥" Or FourPillarsChart.SplitCharacters(5, 2) = "亥") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "寅戌月生，且行西北方运，大吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲子日辛未时生，年月支为辰戌丑未或生于己酉月，行土运或金运，以文才获取功名官爵。"
            ' Three groups must all hold: year or month branch in 辰戌丑未 (either one suffices); year
            ' and month branches differ; and a 申 in rows 2 to 5 or row 3 holding 辰, 戌, 丑 or 未.
            ' Example: year 辰, month 寅, row 3 丑 passes; year 辰, month 辰 fails on the inequality.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "未") Then
                BaziChart.TextD = BaziChart.TextD & "甲子日辛未时生，年月支为辰戌丑未，行土运或金运，以文才获取功名官爵。"
            End If
            ' Independent of the previous test, so a 酉 month with a 辰 year and a 申 in a luck row
            ' adds both sentences.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then
                BaziChart.TextD = BaziChart.TextD & "甲子日辛未时，生于巳酉月，行土运或金运，以文才获取功名官爵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲子日壬申时生，生于申月或子辰亥月，水满溢而木漂浮，如果更宗改姓，可得高官厚禄。但行水运或土运，都是凶命。"
            ' 辰, 子, 申 and 亥 months get the main sentence; other months get nothing from this
            ' block.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日壬申时生，生于申月或子辰亥月，水满溢而木漂浮，如果过继他姓，可得高官厚禄。"
                ' The caution is nested, so it is appended only after the main sentence and only
                ' when a 子 sits in column 2 of SplitCharacters rows 2 to 5.
                If FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子" Then
                    BaziChart.TextD = BaziChart.TextD & "但行水运或土运，都不吉利。"
                End If
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲子日癸酉时生，生于春季，甲木健旺；生于酉月，周围只有官星，贵显。如果有官杂以煞星，或者煞神较多，柱中没有火把他制服，这是凶命。"
            ' Spring here is taken as 辰, 寅 and 卯; this test is independent of the 酉-month tests
            ' below.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日癸酉时生，生于春季，甲木健旺，命主吉利顺达。"
            End If
            ' For a 酉 month, ElementTally22 decides which branch applies: zero adds the noble
            ' reading; nonzero with ElementTotals(3) equal to zero adds the adverse reading;
            ' nonzero with ElementTotals(3) nonzero adds neither. The two sentences are exclusive.
            If BaziChart.PillarNames(4) = "酉" And StemBranchRules.ElementTally22 = 0 Then
                BaziChart.TextD = BaziChart.TextD & "甲子日癸酉时生，生于酉月，周围只有官星，贵显。"
            End If
            If BaziChart.PillarNames(4) = "酉" And StemBranchRules.ElementTally22 <> 0 And FourPillarsChart.ElementTotals(3) = 0 Then
                BaziChart.TextD = BaziChart.TextD & "甲子日癸酉时生，生于酉月，命局有七杀混杂官星，且无火制伏，这样的八字不好，一生灾难多。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲子日甲戌时生，生于春季，长寿；生于夏季，易遭凶恶所伤；生于秋季，显贵；生于冬季，应改宗换姓，如果年月支只有亥，以夹角论，虽能贵显，最终必遭凶恶。如果生于辰月或丑戌未月，以杂气财官格论，也属吉利的命。"
            ' Spring is 卯 and 寅 only here, summer 巳 and 午, autumn 申 and 酉; 辰, 未 and 戌 fall to the
            ' last test of the block instead.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，生于春季，长寿之命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，生于夏季，一生灾祸较多。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，生于秋季，显贵。"
            End If
            ' Groups as (month 亥 And year not 亥) Or month 子. A 子 month always gets the winter
            ' sentence, while a 亥 month gets it only when the year is not also 亥; the 亥/亥 case
            ' goes to the next test, so the two are exclusive.
            If BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) <> "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，生于冬季，适合改宗换姓。"
            End If
            If BaziChart.PillarNames(4) = "亥" And BaziChart.PillarNames(2) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，年月支都是亥，以夹角论，虽能贵显，但终遭不测。"
            End If
            ' This test covers the four months not handled above, so every month except 巳? no:
            ' each of the twelve months adds at least one sentence in this block, and a 亥/亥 chart
            ' adds one via the previous test.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲子日甲戌时生，生于辰戌丑未月，以杂气财官格论，属吉利的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲子" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲子日乙亥时生，能形成趋乾格，就是贵人的命。如果生在申月，七煞旺盛，且与羊刃相合，此命有权有势。生于酉月，以酉中辛金为正官，如果柱中有土扶助，大贵。生于辰月或巳丑未戌月都吉利。年月支只有卯，柱中羊刃旺盛，注定是凶命。"
            ' Any 申 month adds this sentence, with no further check on the other pillars.
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "生在申月，七煞旺盛，且与将星相合，此命有权有势。"
            End If
            ' A 酉 month adds the sentence only when ElementTotals(4) is nonzero; with
            ' ElementTotals(4) equal to zero nothing is added for 酉.
            If BaziChart.PillarNames(4) = "酉" And FourPillarsChart.ElementTotals(4) <> 0 Then
                BaziChart.TextD = BaziChart.TextD & "生于酉月，以酉中辛金为正官，柱中有土扶助，大贵。"
            End If
            ' Fires only when both year and month branches are 卯; a 卯 month with any other year
            ' adds nothing here.
            If BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "年月支都是卯，柱中羊刃旺盛，此命不吉。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD = BaziChart.TextD & "生于辰戌丑未巳月，属于吉利的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "生于甲寅日甲子时，以拱贵格论，命主显贵。年月柱没有庚申辛酉丑未，大贵。如果生于甲寅月，孤苦伶仃，只有出家方好。年月支是亥或子，官至四品。生于午月，且行东北运，也显贵。如月支为酉或丑巳，有官有煞，柱中只有印绶，都市贵命。生于卯月或未月，自身太旺，免不了受刑损伤。生于乙巳月，受刑罚。生于丁亥月在行旺运时死于非命。"
            ' Compares whole year and month pillars with 庚申 and 辛酉, then requires neither year nor
            ' month branch to be 丑 or 未. All eight inequalities must hold, so a single 丑 year is
            ' enough to drop the sentence.
            If FourPillarsChart.PillarGanZhi(1) <> "庚申" And FourPillarsChart.PillarGanZhi(1) <> "辛酉" And FourPillarsChart.PillarGanZhi(2) <> "庚申" And FourPillarsChart.PillarGanZhi(2) <> "辛酉" And BaziChart.PillarNames(2) <> "丑" And BaziChart.PillarNames(2) <> "未" And BaziChart.PillarNames(4) <> "丑" And BaziChart.PillarNames(4) <> "未" Then
                BaziChart.TextD = BaziChart.TextD & "年月柱没有庚申辛酉丑未，大贵。"
            End If
            ' These three tests compare whole month pillars, so 甲寅, 乙巳 and 丁亥 exclude each other.
            ' The 丁亥 sentence additionally needs a 寅 in column 2 of SplitCharacters rows 2 to 5.
            If FourPillarsChart.PillarGanZhi(2) = "甲寅" Then
                BaziChart.TextD = BaziChart.TextD & "生于甲寅月，自身太旺，刑克六亲，孤苦伶仃，只有出家方好。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "乙巳" Then
                BaziChart.TextD = BaziChart.TextD & "生于乙巳月，不利，易受刑伤。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "丁亥" And (FourPillarsChart.SplitCharacters(2, 2) = "寅" Or FourPillarsChart.SplitCharacters(3, 2) = "寅" Or FourPillarsChart.SplitCharacters(4, 2) = "寅" Or FourPillarsChart.SplitCharacters(5, 2) = "寅") Then
                BaziChart.TextD = BaziChart.TextD & "生于丁亥月，行木运时不利。"
            End If
            ' Both year and month branches must come from 亥 and 子, and equal pairs such as 亥/亥
            ' qualify.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "年月支是亥或子，官运很好。"
            End If
            ' A 午 month must be joined by both a 子 and a 寅 among the luck rows 2 to 5; either one
            ' alone is not enough.
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "寅" Or FourPillarsChart.SplitCharacters(3, 2) = "寅" Or FourPillarsChart.SplitCharacters(4, 2) = "寅" Or FourPillarsChart.SplitCharacters(5, 2) = "寅") Then
                BaziChart.TextD = BaziChart.TextD & "生于午月，且行东北运，显贵。"
            End If
            ' A 巳, 酉 or 丑 month adds the sentence once ElementTally22 is at least 1; with it at
            ' zero nothing is added.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And StemBranchRules.ElementTally22 >= 1 Then
                BaziChart.TextD = BaziChart.TextD & "生于巳酉丑月，有官有煞，柱中只有印绶，也是贵命。"
            End If
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于卯月或未月，自身太旺，免不了受刑损伤。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "甲寅日乙丑时，如果生于春季，贫寒。生于秋季，显贵。生于冬季，大富。生于夏季，金神遭火克制，吉利。"
            ' The four season tests split the twelve branches into 寅卯辰, 申酉戌, 亥子丑 and 巳午未, so every
            ' chart matching this block gets exactly one sentence.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙丑时，生于春季，贫寒。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙丑时，生于秋季，显贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙丑时，生于冬季，大富。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙丑时，生于夏季，金神遭火克制，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲寅日丙寅时生，年月柱没有己酉辛丑等字，属于归禄格，官位至一二品。如果只有木，或有火带土，既富且贵，官至六卿。生于丙子月或亥卯未月，贵至四五品，而行西南方运，最为吉利。当然也有生于酉月或丑月而显贵的例子，这就要看他的地支透出的年干如何而定。"
            ' Checks the year branch (2) and month branch (4) against 巳, 酉 and 丑 and both stems
            ' (1) and (3) against 辛; all eight must differ. Example: year 甲午, month 丙寅 passes; a 辛
            ' month stem fails.
            If BaziChart.PillarNames(2) <> "巳" And BaziChart.PillarNames(2) <> "酉" And BaziChart.PillarNames(1) <> "辛" And BaziChart.PillarNames(2) <> "丑" And BaziChart.PillarNames(4) <> "巳" And BaziChart.PillarNames(4) <> "酉" And BaziChart.PillarNames(3) <> "辛" And BaziChart.PillarNames(4) <> "丑" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丙寅时，年月柱没有巳酉辛丑等字，属于归禄格，是大贵的八字。"
            End If
            ' Two sums must both be nonzero: ElementTally27 plus ElementTally29, and
            ' ElementTally30 plus ElementTally26. Example: 1+0 and 0+2 passes; 1+0 and 0+0 fails.
            If StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29 <> 0 And StemBranchRules.ElementTally30 + StemBranchRules.ElementTally26 <> 0 Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丙寅时，柱有食伤生财，既富且贵。"
            End If
            ' A 丙子 month pillar needs both a 午 and a 酉 among column 2 of the luck rows 2 to 5.
            If FourPillarsChart.PillarGanZhi(2) = "丙子" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丙寅时，生于丙子月，官运不错，且行西南方运，最为吉利。"
            End If
            ' Same luck requirement for a 亥, 卯 or 未 month; a 丙子 month cannot reach this test
            ' because its branch 子 is outside that set.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丙寅时，生于亥卯未月，官运不错，且行西南方运，最为吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲寅日丁卯时生，年月柱中水火相停，有通明之象，显贵。如果月支是丑或未，显贵。生于乙亥月，文才横溢，世无匹敌，官至三品。柱中布满金与水，官星、印绶明显。"
            ' Matches one branch from 亥子 and the other from 巳午 in either order: (year 亥/子 And
            ' month 巳/午) Or (month 亥/子 And year 巳/午). Example: year 午, month 亥 passes; year 子,
            ' month 子 does not.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丁卯时，年月柱中水火相停，有通明之象，显贵。"
            End If
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丁卯时，月支是丑或未，显贵。"
            End If
            ' A 乙亥 month is also a 亥 month, so with a 巳 or 午 year it adds both this sentence and
            ' the water-fire sentence above.
            If FourPillarsChart.PillarGanZhi(2) = "乙亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日丁卯时，生于乙亥月，文才横溢，世无匹敌，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲寅日戊辰时生，入龙吟虎啸格，显贵。如果年月支都是辰，中贵；都是寅，身体健康长寿。如果柱中亥卯未合木，此命财旺身强，必是大贵。年月支是酉丑申，也吉利。"
            ' A 辰/辰 or 寅/寅 year-month also falls into the spring test below, since 辰 and 寅 are
            ' spring months there, so such charts receive two sentences.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "年月支都是辰，中贵。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "年月支都是寅，身体健康长寿。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "生于春季，财旺身强，必是大贵。"
            End If
            ' Year and month branches must be different members of 酉丑申; this set shares no branch
            ' with 寅卯辰, so it never stacks with the spring sentence.
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "申") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支是酉丑申，此命吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "甲寅日己巳时生，时日相刑，伤妻害子。生于火年或火月，行事果断，必是手握军权。生于戊子月，继承前辈的恩德荫庇，主生活富足。"
            ' Both branches must be 巳 or 午, and equal pairs count. Example: year 巳, month 巳
            ' passes; year 巳, month 未 does not.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "生于火年或火月，行事果断，可手握军权。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "戊子" Then
                BaziChart.TextD = BaziChart.TextD & "生于戊子月，继承前辈的恩德荫庇，主生活富足。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲寅日庚午时生，如果生于春季，寿命较长；生于夏季，伤官伤尽，财富败散。生于申月则有权势，而生于酉月则正好相反。生于冬季，伤妻害子，其中年月支为子未，则有七煞扶助，有印绶护身，官至四品。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日庚午时生，生于春季，寿命较长。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日庚午时生，生于夏季，伤官伤尽，财富败散。"
            End If
            ' Winter months add the adverse sentence unless the year is 未. Year 未 with a 子 month
            ' instead gets the next, favourable sentence, while year 未 with a 亥 or 丑 month gets
            ' neither.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于冬季，不利配偶和子女。"
            End If
            ' Unordered 子/未 pair; month 未 with year 子 also matches the summer test above, so that
            ' chart collects both sentences.
            If BaziChart.PillarNames(4) = "未" And BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "年月支为子未，则有七煞扶助，有印绶护身，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲寅日辛未时生，生于寅申月，显贵。年月支只有酉或丑，大贵。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日辛未时生，生于寅申月，显贵。"
            End If
            ' Both year and month branches must be 酉 or 丑, equal pairs included.
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日辛未时生，年月支只有酉或丑，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲寅日壬申时生，甲木对寅来说处临官禄地，对申来说正处绝地，所以旺中有失。生于辰月或戌丑未月，以勾陈得位格论；生于寅月或午戌月，偏官得到制服；生于秋季，且行东南方运，以上三种情况，都是贵人命。"
            ' Appended without any condition before the month tests, so every 甲寅-壬申 chart receives
            ' at least this sentence in TextD.
            BaziChart.TextD = BaziChart.TextD & "甲寅日壬申时生，甲木对寅来说处临官禄地，对申来说正处绝地，所以旺中有失。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于辰戌丑未月，以勾陈得位格论，是个贵命。"
            End If
            ' Only 寅 and 午 are checked here; a 戌 month falls into the 辰戌丑未 test above.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "生于寅月或午月，偏官得到制服，是个贵命。"
            End If
            ' A 申 or 酉 month must be joined by both a 午 and a 卯 among column 2 of the luck rows 2
            ' to 5.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "生于秋季，且行东南方运，是个贵命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲寅日癸酉时生，生于春季，长寿；生于夏季，正好相反；生于秋季；性情无常。平生多有凶祸。生于冬季，衣禄一般。而生于丑月或未月，显贵。"
            ' The five tests split the twelve months into 寅卯辰, 巳午, 申酉戌, 亥子 and 丑未, so a matching
            ' chart gets exactly one sentence.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日癸酉时生，生于春季，长寿之命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日癸酉时生，生于夏季，此命不吉。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日癸酉时生，生于秋季，性情无常，平生多有凶祸。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日癸酉时生，生于冬季，衣禄一般。"
            End If
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于丑月或未月，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲寅日甲戌时生，有比肩分掉福禄，木气遭火泄散，四十岁以后便渐渐不如前。如果年柱月柱是甲丙申子，此命大贵。年月支只有戌，官至风宪。生于午月，行水运或火运，官只有七、八品。"
            ' Whole-pillar match: the year must be 甲申 and the month 丙子, so a 甲子 year does not
            ' qualify.
            If FourPillarsChart.PillarGanZhi(1) = "甲申" And FourPillarsChart.PillarGanZhi(2) = "丙子" Then
                BaziChart.TextD = BaziChart.TextD & "年柱月柱是甲申丙子，此命大贵。"
            End If
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "年月支都是戌，官运很好。"
            End If
            ' A 午 month needs either a 午 or a 子 among the luck rows 2 to 5; one of them suffices.
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "生于午月，行水运或火运，可获得一个小官职。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲寅" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲寅日乙亥时生，而又生于辰月或丑未戌月，富足。生于申月或酉月，贵显。生于冬季，衣禄一般。如果生于寅月或亥月，清高尊贵。"
            ' The four tests cover 辰戌丑未, 申酉, 子 and 寅亥, so 卯, 巳 and 午 months add nothing and such
            ' charts get only PendingText.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙亥时生，生于辰月或丑未戌月，富足。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙亥时生，生于申月或酉月，贵显。"
            End If
            If BaziChart.PillarNames(4) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙亥时生，生于冬季，衣禄一般。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲寅日乙亥时生，生于寅月或亥月，清高尊贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "生于甲辰日甲子时，如果年月柱中布满了水，这样水溢木浮，应离别祖业，迁涉他乡谋生，生于申月，申是甲的煞星，与辰、子合水，成为印绶，此命显贵。生于子月，行水木运也一样显贵。月支是酉，为正官，此命大贵。生于寅月或午戌月，都吉利。生于乙卯月，此命死于刑罚。生于癸巳月，不是死于溺水，即是死于火灾。生于癸亥月，遭凶杀而死。"
            ' The full-water sentence needs ElementTotals(2) to equal exactly 5, not at least 5; a
            ' value of 6 adds nothing.
            If FourPillarsChart.ElementTotals(2) = 5 Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，年月柱中布满了水，这样水溢木浮，应离别祖业，迁涉他乡谋生。"
            End If
            If BaziChart.PillarNames(4) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于申月，申是甲的煞星，与辰、子合水，成为印绶，此命显贵显。"
            End If
            ' A 子 month, ElementTotals(2) at most 3, and a 卯 or 子 among the luck rows 2 to 5. A
            ' chart with ElementTotals(2) = 5 therefore cannot receive both the full-water and
            ' this 子-month sentence.
            If BaziChart.PillarNames(4) = "子" And FourPillarsChart.ElementTotals(2) <= 3 And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于子月，行水木运显贵。"
            End If
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于酉月，为正官格，此命大贵。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于寅月或午戌月，吉利。"
            End If
            ' These three compare whole month pillars and exclude each other; a 乙卯 month also
            ' fails the 寅午戌 test, so it adds only this one sentence.
            If FourPillarsChart.PillarGanZhi(2) = "乙卯" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于乙卯月，此命有官讼之苦。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "癸巳" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于癸巳月，易遇水火之灾。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "癸亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日甲子时生，生于癸亥月，易遭灾祸。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "生于甲辰日乙丑时，主财富丰盈，如果年月柱带火，显贵。"
            ' Either the year or the month branch being 巳 or 午 is enough; other months add nothing
            ' in this block.
            If BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "年月柱带火，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲辰日丙寅时生，此命入龙虎拱门格，又叫龙吟虎啸格，终身显贵，或者一生有贵人扶助，财富有得也有失，名望有成也有未成。年月支是未或寅，官至六卿。生于戌月，官至御史。生于酉月，官至三品。生于子月或亥丑月，只有四五品官，如果行西方运，大贵。年支月支是卯巳，衣禄平常。"
            ' Both branches must come from 未 and 寅, equal pairs such as 寅/寅 included.
            If (BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "寅") And (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "寅") Then
                BaziChart.TextD = BaziChart.TextD & "年月支是未或寅，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "生于戌月或酉月，官运亨通。"
            End If
            ' A 子, 亥 or 丑 month plus a 酉 among the luck rows 2 to 5.
            If (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "生于子月或亥丑月，官运不错，行西方运，大贵。"
            End If
            ' Unordered 卯/巳 pair, grouped as (month 卯 And year 巳) Or (year 卯 And month 巳).
            If BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "巳" Then
                BaziChart.TextD = BaziChart.TextD & "年支月支是卯巳，衣禄平常。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲辰日丁卯时生，财富充盈，生活富裕，妻子贤能，孩子孝顺，应以好命论。如果生于春季，自身太旺盛，而又没有适当的克制，贪困下贱，身有残疾。如果生于丑月或酉月，显贵。"
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "生于丑月或酉月，显贵。"
            End If
            ' Spring month with ElementTally22 plus ElementTally23 at most 1. Example: tallies 1
            ' and 0 add the sentence, 1 and 1 do not.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰") And (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23) <= 1 Then
                BaziChart.TextD = BaziChart.TextD & "生于春季，自身太旺盛，而又没有适当的克制，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲辰日戊辰时生，柱中有冲有刑即可发财，但妻星多，得子较晚，父母双亲受克制。生于酉月，官至三四品。生于丑月，命主显贵。地支只有辰，此命大贵。"
            If BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "生于丑月或酉月，命主显贵。"
            End If
            ' Only the 辰/辰 pair qualifies; a 辰 month with any other year adds nothing from this
            ' block.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "年月支都是辰，此命大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "甲辰日己巳时生，此人品貌朴素秀丽，一生平安，财富充足。年月支是巳酉丑，行火运或金运都可显贵。"
            ' Year and month branches must be different members of 丑巳酉, and a 酉 or 午 must also
            ' appear among the luck rows 2 to 5.
            If (BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉" Or FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "年月支是巳酉丑，行火运或金运都可显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲辰日庚午时生，生活安逸和悦。生于寅月，且行金运，有高官厚禄。"
            ' A 寅 month adds the sentence only with a 酉 among the luck rows 2 to 5; otherwise the
            ' block adds nothing to TextD.
            If BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "生于寅月，且行金运，有高官厚禄。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲辰日辛未时生，生于辰戌丑未月，富足，年月支是巳酉丑子，显贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日辛未时生，生于辰戌丑未月，富足。"
            End If
            ' Distinct members of 巳酉丑子. A 丑 month with a 巳 year adds both this sentence and the
            ' 辰戌丑未 sentence above.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日辛未时生，年月支是巳酉丑子，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲辰日壬申时生，年月支是寅辰，以文才显贵，其中如果地支能透出年干丙或戊更妙。"
            ' Unordered 寅/辰 pair with distinct members. The year-stem bonuses are nested and
            ' exclude each other, because PillarNames(1) holds one value.
            If (BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "寅") And (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "寅") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日壬申时生，年月支是寅辰，以文才显贵。"
                If BaziChart.PillarNames(1) = "丙" Then
                    BaziChart.TextD = BaziChart.TextD & "年干是丙，命局更好。"
                End If
                If BaziChart.PillarNames(1) = "戊" Then
                    BaziChart.TextD = BaziChart.TextD & "年干是戊，命局更好。"
                End If
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲辰日癸酉时生，年月支为子戌，既有财神，又有官星，显贵。"
            ' Only the unordered 子/戌 pair with different members qualifies.
            If (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日癸酉时生，年月支为子戌，既有财神，又有官星，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲辰日甲戌时生，财源广进，但大多遭凶恶。生于春季，行金运或火运，官至六品。"
            ' Appended unconditionally, so every 甲辰-甲戌 chart gets at least this sentence.
            BaziChart.TextD = BaziChart.TextD & "甲辰日甲戌时生，财源广进，但易遭灾祸。"
            ' A 寅 or 卯 month with a 酉 or 午 among the luck rows 2 to 5; a 辰 month is not counted as
            ' spring here.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉" Or FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "生于春季，行金运或火运，官运很好。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲辰" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲辰日乙亥时生，生于酉月，甲以酉中辛金为正官，最为显贵。生于辰月或丑未戌月，或者年月支是寅亥，一样吉利。"
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日乙亥时生，生于酉月，甲以酉中辛金为正官，最为显贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日乙亥时生，生于辰月或丑未戌月，吉利。"
            End If
            ' Unordered 寅/亥 pair; its month branch is never 酉 or 辰丑未戌, so it never stacks with the
            ' two tests above.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲辰日乙亥时生，年月支是寅亥，吉利。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "生于甲午日甲子时，子午相冲，此命伤妻害子，如生逢月令，方为显贵。年月支只有子或午，或者生于亥未酉月，皆主显贵。"
            ' Unconditional opening sentence for 甲午-甲子; the two tests below can only add to it.
            BaziChart.TextD = BaziChart.TextD & "甲午日甲子时生，子午相冲，此命不利配偶和子女。"
            If BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于亥未酉月，显贵。"
            End If
            ' Unordered 子/午 pair; 子 and 午 are not in the 酉亥未 set above, so the two sentences never
            ' stack.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "年月支只有子或午，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "生于甲午日乙丑时，是金神入火局，身体虚弱，贫寒夭折。如果年月支是寅戌，与午会成火局，这样形成了一木遇火局，很不吉利。如果年月支只有寅，或者只有戌，或者生于申酉亥月，贵至四五品官。"
            ' The unordered 寅/戌 pair and the identical pairs 寅/寅 and 戌/戌 below exclude each other;
            ' the 申酉亥 month test is independent and can add a second sentence.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是寅戌，与午会成火局，这样形成了一木遇火局，很不吉利。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "年月支只有寅，官运亨通。"
            End If
            If BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "年月支只有戌，官运亨通。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "生于申酉亥月，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲午日丙寅时生，自身坐午，正处死地，因此一生平常。如果生月通水气，木得到滋养，吉利。如果生月通火气，此人命短，除非有天干比肩扶助。"
            ' 亥子丑 months get the favourable line and 巳午未 months the adverse one; the other six
            ' months add nothing.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "生月通水气，木得到滋养，吉利。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生月通火气，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲午日丁卯时生，自身处于衰竭之地，行凶受刑。如果生在秋季或冬季，早逝；生于春季或夏季，富贵双全。生于甲午月，大贵，但以行东北方运更妙。"
            ' The two tests together cover all twelve months with no overlap, so exactly one of
            ' them fires for any valid month branch.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "生在秋季或冬季，身体状况不好。"
            End If
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于春季或夏季，富贵双全。"
            End If
            ' A 甲午 month with both a 卯 and a 子 among the luck rows 2 to 5. Because 午 is in the
            ' spring-summer list, such a chart also gets that sentence.
            If BaziChart.PillarNames(3) = "甲" And BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "生于甲午月，大贵，行东北方运更妙。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲午日戊辰时生，财富多会败散，早年心灰意冷。如年月支是子丑卯午未，此命大贵。如果生于酉月，也显贵。"
            If BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "生于酉月，显贵。"
            End If
            ' Year and month branches must be distinct members of 子卯丑午未; a 酉 month cannot qualify,
            ' so this never stacks with the 酉 sentence.
            If (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支是子丑卯午未，此命大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "甲午日己巳时生，金神进入火地，大贵。生于酉月，行火运或木运，掌管军权。"
            ' A 酉 month with a 卯 or 午 among the luck rows 2 to 5; either branch alone suffices.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯" Or FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "生于酉月，行火运或木运，可掌管军权。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲午日庚午时生，败散祖业而后才能积聚财富，却又因财富而不得好结果。如果年月支是寅午戌，才是贵人命。"
            ' Distinct members of 寅午戌, so 寅/戌 passes but 午/午 does not.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD = BaziChart.TextD & "年月支是寅午戌，是贵人命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲午日辛未时生，生于春季，吉利；生于夏季，招灾；生于秋季，自身衰微；难享富贵；生于冬季，显贵。"
            ' Seasons 寅卯辰, 巳午未, 申酉戌 and 亥子丑 cover all twelve months, so exactly one sentence is
            ' appended.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日辛未时生，生于春季，吉利。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日辛未时生，生于夏季，易发生灾祸。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日辛未时生，生于秋季，自身衰微，难享富贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日辛未时生，生于冬季，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲午日壬申时生，生于申月或子辰亥月，应改宗换姓，此命诚厚朴实。生于午月，显贵。"
            ' 申, 子, 亥 and 辰 months share the first sentence and 午 has its own; other months add
            ' nothing.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日壬申时生，生于申月或子辰亥月，此命诚厚朴实。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日壬申时生，生于午月，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲午日癸酉时生，一生孤苦。生于寅月或午戌月，且行东北方运，就有官运。"
            ' Unconditional; the conditional sentence below needs a 寅, 午 or 戌 month and a 卯 or 子
            ' among the luck rows 2 to 5.
            BaziChart.TextD = BaziChart.TextD & "甲午日癸酉时生，一生辛苦。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "生于寅月或午戌月，且行东北方运，就有官运。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲午日甲戌时生，生于春季，必有贵人扶助；生于夏季，应以背禄逐马格论；生于冬季，以印绶格论，以上三命都是吉利的命。如年月支只有寅，贵比郎官。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日甲戌时生，生于春季，必有贵人扶助，吉利。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日甲戌时生，生于夏季，应以背禄逐马格论，吉利。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日甲戌时生，生于冬季，以印绶格论，吉利。"
            End If
            ' Only 寅/寅 qualifies, and since 寅 is also a spring month that chart receives the
            ' spring sentence as well.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日甲戌时生，年月支都是寅，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲午" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲午日乙亥时生，生于卯月，羊刃旺盛，刑害兄弟骨肉，而自身无助而虚弱，难有好结果。生于春季，可居宰相之高位。年月支是申子午戌，且行火运或水运，可任六卿之职。"
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "甲午日乙亥时生，生于卯月，羊刃旺盛，刑害兄弟骨肉。"
            End If
            ' Only 寅 is tested here as the favourable month, while 卯 has the adverse sentence
            ' above.
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "生于寅月，官运亨通。"
            End If
            ' Distinct members of 申子午戌, plus a 午 or 子 among the luck rows 2 to 5. Example: year 申,
            ' month 戌 with 子 in row 4 passes.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午" Or FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                BaziChart.TextD = BaziChart.TextD & "年月支是申子午戌，且行火运或水运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "生于甲申日甲子时，甲胎逢印，如果印绶能化解七煞，是贵人命。妻星重重，对子孙后代不利。如果行东南方运，文武双全。生于亥月或卯未辰丑申等月，皆主显贵。生于乙卯月，命主夭亡。生于丁巳月，防灾祸。"
            ' And binds tighter, so the 乙 exclusion applies to 卯 only: 亥, 未, 丑, 申 and 辰 months
            ' always pass, a 卯 month passes unless its stem is 乙, and the 乙卯 month is left to the
            ' next test.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "卯" And BaziChart.PillarNames(3) <> "乙" Then
                BaziChart.TextD = BaziChart.TextD & "生于亥月或卯未辰丑申等月，主显贵。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "乙卯" Then
                BaziChart.TextD = BaziChart.TextD & "生于乙卯月，此命不吉。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "丁巳" Then
                BaziChart.TextD = BaziChart.TextD & "生于丁巳月，防灾祸。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "生于甲申日乙丑时，小病缠身，衣禄平常。生于子月，且行南方运，显贵。生于秋季，化解煞神，如果天干透出印绶，更为显贵。"
            ' A 子 month with a 午 among the luck rows 2 to 5.
            If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "生于子月，且行南方运，显贵。"
            End If
            ' An autumn month plus either TenGodInStems(7) or TenGodInStems(8) being true; both
            ' may be true.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(8)) Then
                BaziChart.TextD = BaziChart.TextD & "生于秋季，化解煞神，天干透出印绶，更为显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲申日丙寅时生，日相冲，伤妻害子。如果年月日三柱相同，大贵。生于巳月或亥月，官至二三品。年月支是辰子，与申合水局而成为甲木的印绶，吉利。生于未月，财富藏于墓库之中，也是吉利的命。"
            ' Year and month pillars must both be 甲申, matching the day pillar this block requires.
            If FourPillarsChart.PillarGanZhi(1) = "甲申" And FourPillarsChart.PillarGanZhi(2) = "甲申" Then
                BaziChart.TextD = BaziChart.TextD & "年月日三柱相同，大贵。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "生于巳月或亥月，官运亨通。"
            End If
            ' Unordered 辰/子 pair; it can stack with the 巳/亥 sentence only through the month
            ' branch, which here is 辰 or 子, so it never does.
            If BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" And BaziChart.PillarNames(2) = "子" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是辰子，与申合水局而成为甲木的印绶，吉利。"
            End If
            If BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于未月，财富藏于墓库之中，是吉利的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲申日丁卯时生，主担任武职，有权有势。生于酉月，行火木运，只是一般达贵；年月支是寅午，大贵。"
            ' A 酉 month must have both a 午 and a 卯 among the luck rows 2 to 5.
            If BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "生于酉月，行火木运，只是一般达贵。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是寅午，大贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲申日戊辰时生，此命孤苦伶仃，如果出家为和尚或道士方好。生于丑月，既富又贵。生于寅月，更为显贵。"
            ' Only 丑 and 寅 months add text here; the two are exclusive.
            If BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "生于丑月，既富又贵。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "生于寅月，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            ' For this pair only PendingText is set; nothing is appended to TextD.
            PendingText = "甲申日己巳时生，为人聪明伶俐，诚实朴素，行事果断，而自身虽清高尊贵，但孤身一人，难免受刑破伤。"
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲申日庚午时生，如果年月支是子辰，与日支申会成水局，生发印绶；年月支是亥卯，自身健旺，以上两命都主显贵。如果年月支是寅戌，与时支午会成火局，生发伤官，克制七煞，使甲有寄托，此命也显贵，如果行金运或水运更妙。"
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日庚午时生，年月支是子辰，与日支申会成水局，生发印绶，主显贵。"
            End If
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "寅" And BaziChart.PillarNames(2) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日庚午时生，年月支是寅戌，与时支午会成火局，生发伤官，克制七煞，使甲有寄托，主显贵。"
                ' Nested under the 寅/戌 test, so it is appended only after that sentence and only
                ' when both 酉 and 子 appear among the luck rows 2 to 5.
                If (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then
                    BaziChart.TextD = BaziChart.TextD & "行金运或水运更妙。"
                End If
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲申日辛未时生，生于春季，吉利；生于夏季，一生劳碌；生于秋季，显贵；生于冬季，如果离祖另立家业，方能显贵，其中生于子月或丑月，大贵。"
            ' Seasons split the twelve months into four groups of three, so exactly one of these
            ' sentences is appended.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日辛未时生，生于春季，吉利。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日辛未时生，生于夏季，一生劳碌。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日辛未时生，生于秋季，显贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "生于冬季，如果离祖另立家业，方能显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲申日壬申时生，生于寅月，身煞两停；生于卯月，刃煞合化，都是贵人命。年月支是子辰，申子辰可以合成水，是甲的印绶；生于巳月或午月，七煞有制服，以上两命都吉利。但是，如果煞旺身弱，大祸临头。"
            ' The three month-based tests cannot stack with each other except that a 子 or 辰 month
            ' matching the pair test never meets the 寅卯 or 巳午 tests.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日壬申时生，生于寅卯月，贵命。"
            End If
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "辰" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日壬申时生，年月支是子辰，申子辰可以合成水，是甲的印绶，吉命。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日壬申时生，生于巳午月，七煞有制服，吉命。"
            End If
            ' Independent of the month; fires when ElementTally22 plus ElementTally23 is at least
            ' 3, e.g. 2+1, and can stack with any earlier sentence of this block.
            If (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23) >= 3 Then
                BaziChart.TextD = BaziChart.TextD & "甲申日壬申时生，煞旺身弱，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲申日癸酉时生，此命一般。如果能在生月通火气，且行南方运，既富又贵。年月支是申酉，大多短命。柱中有水泄金气，于命不好，只能以官印格论，也比较吉利，只是福运退得早。"
            ' A 巳 or 午 month with a 午 among the luck rows 2 to 5.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "生月通火气，且行南方运，既富又贵。"
            End If
            If BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "申" And BaziChart.PillarNames(2) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是申酉，此命多灾祸。"
            End If
            ' Fires when ElementTotals(2) is at least 2, regardless of month.
            If FourPillarsChart.ElementTotals(2) >= 2 Then
                BaziChart.TextD = BaziChart.TextD & "柱中有水泄金气，于命不好，只能以官印格论，也比较吉利，只是福运退得早。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲申日甲戌时生，命属夹酉官贵，但孤苦伶仃，且好运也不能持久。生于春季，行木运或土运，显贵。 "
            ' A spring month needs a 卯 among the luck rows 2 to 5.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then
                BaziChart.TextD = BaziChart.TextD & "生于春季，行木运或土运，显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲申" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲申日乙亥时生，生于亥月，在学业上有成就，可任风宪这样的高职。生于申月或酉月，此命先受贫寒的折磨，而后会渐渐富裕。生于子月，行火运或水运，能任大官。生于辰月或丑未戌月，入杂气财官格，生于寅月，使甲木处临官禄地，因此以上两命都吉利。"
            If BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日乙亥时生，生于亥月，在学业上有成就，可任高职。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日乙亥时生，生于寅月，使甲木处临官禄地，吉命。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日乙亥时生，生于申月或酉月，此命先受贫寒的折磨，而后会渐渐富裕。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲申日乙亥时生，生于辰月或丑未戌月，入杂气财官格，吉命。"
            End If
            ' 子 month with 子 or 午 among the luck rows 2 to 5. Across this block 卯, 巳 and 午 months
            ' add nothing.
            If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子" Or FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "甲申日乙亥时生，生于子月，行火运或水运，能任大官。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "甲子" Then
            PendingText = "甲戌日甲子时，属拱亥天们，会同帝阕，甲居长生之地，不能以隔角论。如果年月通申巳酉丑等金气，命主大贵。年月支是戊寅，持此命的人不是聋哑，就会遭虎狼所伤，只有于天干遇到壬时，方可以吉命论。生于乙卯月，刑罚而死。生于乙亥月，遭受强盗惨杀。 "
            ' Year and month branches must be distinct members of 申巳酉丑.
            If (BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then
                BaziChart.TextD = BaziChart.TextD & "年月通申巳酉丑等金气，命主大贵。"
            End If
            ' Unordered 戌/寅 pair; it shares no branch with the 申巳酉丑 test, so the two never stack.
            If BaziChart.PillarNames(4) = "戌" And BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是戌寅，持此命的人不是聋哑，就会遭虎狼所伤，只有于天干遇到壬时，方可以吉命论。"
            End If
            ' Whole month-pillar tests; 乙卯 and 乙亥 exclude each other.
            If FourPillarsChart.PillarGanZhi(2) = "乙卯" Then
                BaziChart.TextD = BaziChart.TextD & "生于乙卯月，注意要遵纪守法。"
            End If
            If FourPillarsChart.PillarGanZhi(2) = "乙亥" Then
                BaziChart.TextD = BaziChart.TextD & "生于乙亥月，易遭灾祸。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
            PendingText = "生于甲戌日乙丑时，田亩广阔，财富充盈，但免不了会受刑伤。如果生于寅年寅月，父子都显贵；生于子月，且行西方运，官至光禄大夫。 "
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "生于寅年寅月，父子都显贵。"
            End If
            ' A 子 month with a 酉 among the luck rows 2 to 5.
            If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then
                BaziChart.TextD = BaziChart.TextD & "生于子月，且行西方运，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
            PendingText = "甲戌日丙寅时生，年月柱上有土，就可富裕；有金，就正好相反。如果有金，应生于亥月或子月才能显贵，其余月份就不可能了。"
            ' Uses LifeStageCalculator to map the year stem, month stem, year branch and month
            ' branch to elements; any one equal to 土 suffices.
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "土" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日丙寅时生，年月柱上有土，就可富裕。"
            End If
            ' Checks the year stem, month stem and year branch for 金, then requires the month
            ' branch itself to be 子 or 亥.
            If (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" Or LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "亥") Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日丙寅时生，年月柱上有金，生于亥月或子月显贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
            PendingText = "甲戌日丁卯时生，适逢生于亥月，有才识，显贵。柱中有羊刃，最为糟糕，行运时应有制伏，方为吉利。日柱虚弱却没有凶祸，如果年月柱中布满煞神，甲木又生于秋天，主早逝。"
            If BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日丁卯时生，生于亥月，有才识，显贵。"
            End If
            ' All four positions must map to 金 at once, unlike the any-one test in the 丙寅 block.
            If LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "金" And LifeStageCalculator.GetStemElement(BaziChart.PillarNames(3)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "金" And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "金" Then
                BaziChart.TextD = BaziChart.TextD & "年月柱中布满官杀，甲木又生于秋天，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
            PendingText = "甲戌日戊辰时生，此命大富，如果年月柱能扶助或者化合，命主显贵。年月支是寅亥，官至三四品。此命时日相冲，早年孤苦伶仃，至中年方能行好运。 "
            ' Any 寅 or 卯 in the year or month branch suffices. The 亥/寅 pair below always satisfies
            ' this too, so that chart receives both sentences.
            If BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "如果年月柱能扶助或者化合，命主显贵。"
            End If
            If BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是寅亥，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "己巳" Then
            PendingText = "甲戌日己巳时生，此命入金神格，名利双收。年月支是子戌，官至五品以上。"
            ' Unordered 子/戌 pair.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是子戌，官运亨通。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "庚午" Then
            PendingText = "甲戌日庚午时生，生于辰月或戌月，为人厚实，即使不显贵，生活也会很富裕。生于丑月，且行火运或土运，有高官厚禄。生于寅月，清高尊贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日庚午时生，生于辰月或戌月，为人厚实，即使不显贵，生活也会很富裕。"
            End If
            ' A 丑 month with a 午 among the luck rows 2 to 5.
            If BaziChart.PillarNames(4) = "丑" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日庚午时生，生于丑月，且行火运或土运，有高官厚禄。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日庚午时生，生于寅月，清高尊贵。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "辛未" Then
            PendingText = "甲戌日辛未时生，应先受刑伤然后方能达贵。年月支是寅卯酉丑，显贵。年月支是子申，有高官厚禄。"
            ' Unconditional; the two pair tests below use disjoint branch sets, so at most one of
            ' them adds a further sentence.
            BaziChart.TextD = BaziChart.TextD & "甲戌日辛未时生，应先受刑伤然后方能达贵。"
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) Then
                BaziChart.TextD = BaziChart.TextD & "年月支是寅卯酉丑，显贵。"
            End If
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "申" Then
                BaziChart.TextD = BaziChart.TextD & "年月支是子申，有高官厚禄。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "壬申" Then
            PendingText = "甲戌日壬申时生，生于辰月或戌丑未月，仕途亨通；生于亥月，柱中有学堂吉星；生于寅月，使甲木处临官禄地，三种情况，都属贵人命。生于午月或酉月，早逝，否则，就是贫寒之命。"
            ' 辰戌丑未, 亥, 寅, and 午酉 months each get one sentence; 子, 卯, 巳 and 申 add nothing.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日壬申时生，生于辰月或戌丑未月，仕途亨通，命贵。"
            End If
            If BaziChart.PillarNames(4) = "亥" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日壬申时生，生于亥月，柱中有学堂吉星，命贵。"
            End If
            If BaziChart.PillarNames(4) = "寅" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日壬申时生，生于寅月，使甲木处临官禄地。"
            End If
            If BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日壬申时生，生于午月或酉月，此命不吉。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
            PendingText = "甲戌日癸酉时生，如果生于子戌年月，文章显贵。如果生于子午月，不贵即富。"
            ' Unordered 子/戌 pair; the 午-month test below is independent and can add a second
            ' sentence.
            If BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "子" And BaziChart.PillarNames(2) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日癸酉时生，如果生于子戌年月，文章显贵。"
            End If
            If BaziChart.PillarNames(4) = "午" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日癸酉时生，生于午月，不贵即富。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
            PendingText = "甲戌日甲戌时生，以背禄逐马格论，衣禄一般。生于秋季，官星有生气，显贵。生于辰月或丑戌未月，吉利。生于卯月，多招凶恶。如果年月柱是丙寅与甲午，三甲以二丙为食神，生于夏季午月，使丙得时，寅又使丙居长生之地，因此，甲既有食神又有禄位，是又富又贵的命。 "
            ' Only 申 and 酉 count as autumn here; 戌 falls into the 辰戌丑未 test.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then
                BaziChart.TextD = BaziChart.TextD & "生于秋季，官星有生气，显贵。"
            End If
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "生于辰月或丑戌未月，吉利。"
            End If
            If BaziChart.PillarNames(4) = "卯" Then
                BaziChart.TextD = BaziChart.TextD & "生于卯月，此命不吉。"
            End If
            ' Whole-pillar match of 丙寅 year and 甲午 month; a 午 month does not match the month tests
            ' above, so this can be the only sentence added.
            If FourPillarsChart.PillarGanZhi(1) = "丙寅" And FourPillarsChart.PillarGanZhi(2) = "甲午" Then
                BaziChart.TextD = BaziChart.TextD & "年月柱是丙寅与甲午，三甲以二丙为食神，生于夏季午月，使丙得时，寅又使丙居长生之地，因此，甲既有食神又有禄位，是又富又贵的命。"
            End If
        End If
        If FourPillarsChart.PillarGanZhi(3) = "甲戌" And FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
            PendingText = "甲戌日乙亥时生，生于春季或冬季，富足，要是有旺土扶助，方可显贵。生月夏季，一生劳碌而没法积聚财富。生于秋季，衣禄一般。"
            ' Spring and winter months share the first sentence, then summer and autumn; the three
            ' tests together cover all twelve months, so exactly one fires.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日乙亥时生，生于春季或冬季，富足。"
            End If
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日乙亥时生，生月夏季，一生劳碌而没法积聚财富。"
            End If
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then
                BaziChart.TextD = BaziChart.TextD & "甲戌日乙亥时生，生于秋季，衣禄一般。"
            End If
        End If
    End Sub

End Module
