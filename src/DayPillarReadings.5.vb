' Builds classical reading text for charts whose day pillar is one of the six 戊 day pillars,
' choosing a passage by the exact day and hour pillars. The matching block stores the whole
' passage in PendingText, then appends to BaziChart.TextD only the clauses whose conditions the
' chart meets. Those conditions read the year and month stems and branches, the month pillar, the
' element of the month branch, a scan of SplitCharacters rows 2 to 5 in column 2, and counters
' held by FourPillarsChart, StemBranchRules, StarRules and BaZiPatternDeterminer, all of which
' must be filled before the call because this code only reads them. No two blocks share a day and
' hour pair, so at most one block runs per call, PendingText is assigned at most once, and TextD
' only ever grows.
Partial Module DayPillarReadings
    ''' <summary>
    ''' The blocks are plain sequential If statements rather than ElseIf, so every day and hour test
    ''' is evaluated on each call, even after a match. Because the day and hour pairs are all
    ''' distinct, the order of the blocks does not change the result. Inside a block several clauses
    ''' can hold at once. Their text is appended in line order with no separator other than each
    ''' clause's own closing 。. This routine never clears PendingText or TextD.
    ''' </summary>
    Public Sub BuildDayPillarReadings()

        ' PillarGanZhi(3) is compared with day pillars and PillarGanZhi(4) with hour pillars, as
        ' the passage's own 日 and 时 wording shows, and both strings must match exactly.
        ' PendingText is assigned before any clause is tested, so it holds the full passage even
        ' when no clause below reaches TextD.
        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊子日壬子时生，以财星格论。生于寅月或卯月，以禄马朝元论，命主贵显。年月支是酉亥丑，且行西北运，官至光禄大夫、御史。此命忌讳：乙卯年，受刑；癸巳月，旺中受刑，丙午月也是如此。"
            ' Across the routine, PillarNames(4) is the branch the clauses call the month and
            ' PillarNames(2) the branch they call the year. PillarNames(1) and (3) are compared
            ' with stems as year and month stems. Here a 寅 or 卯 month on its own adds the clause.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "生于寅月或卯月，以禄马朝元论，命主贵显。"
            ' Three parts must all hold. First, the year and month branches are both from 酉, 亥 and
            ' 丑. Second, the two branches differ. Third, 戌 appears in at least one of
            ' SplitCharacters(2..5, 2), the entry this clause calls the 西北 luck. Example: year 酉,
            ' month 丑, 戌 in row 4 adds the clause. Year 亥 with month 亥 is rejected by the
            ' inequality, even when 戌 is present.
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "丑") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD = BaziChart.TextD & "年月支是酉亥丑，且行西北运，官运亨通。"
            ' The whole month pillar string is compared, so stem and branch must match together. A
            ' 癸 stem on any branch but 巳 does not qualify. The 乙卯 year named in the passage is not
            ' tested here.
            If FourPillarsChart.PillarGanZhi(2) = "癸巳" Or FourPillarsChart.PillarGanZhi(2) = "丙午" Then BaziChart.TextD = BaziChart.TextD & "生于癸巳月或丙午月，此命不吉。"
        End If

        ' Second 戊子 passage, keyed on the 癸丑 hour pillar. Its clauses test the month branch, the
        ' year and month stems, and the exact year and month pillars.
        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊子日癸丑时生，戌月生，以杂气印绶格论。如果天干透出丙丁字，可以不拘格局，也属富贵之命。如果年月支是戌酉，天干透出庚乙，乙庚化金，戊癸化火，戊以庚为食神，庚于酉位处帝旺状态，于丑位居墓库的状态，又以癸为正财，以乙为偏官，但印绶产生于午中丁火，日柱、时柱为天地合德，有贵人星，亦有禄位，况且还有罗文贵，遇上这种情况的人，其位至尊。"
            ' Only a 戌 month branch is tested. The clause carries its own day and hour prefix, so
            ' it reads on its own once it is inside TextD.
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊子日癸丑时生，戌月生，以杂气印绶格论，贵命。"
            ' In Visual Basic, And binds tighter than Or, so this reads as (year stem 丙 And month
            ' stem 丁) Or (month stem 丙 And year stem 丁). Each stem must sit in a different
            ' position. A chart with 丙 in both positions fails.
            If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(3) = "丁" Or BaziChart.PillarNames(3) = "丙" And BaziChart.PillarNames(1) = "丁" Then BaziChart.TextD = BaziChart.TextD & "戊子日癸丑时生，天干透出丙丁，富贵之命。"
            ' The test requires PillarGanZhi(1) to be exactly 庚戌 and PillarGanZhi(2) to be exactly
            ' 乙酉. Any other year or month pillar leaves only the PendingText passage for this
            ' pair.
            If FourPillarsChart.PillarGanZhi(1) = "庚戌" And FourPillarsChart.PillarGanZhi(2) = "乙酉" Then BaziChart.TextD = BaziChart.TextD & "戊子日癸丑时生，生于庚戌年乙酉月，乙庚化金，戊癸化火，戊以庚为食神，庚于酉位处帝旺状态，于丑位居墓库的状态，又以癸为正财，以乙为偏官，但印绶产生于午中丁火，日柱、时柱为天地合德，有贵人星，亦有禄位，况且还有罗文贵，遇上这种情况的人，其位至尊。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊子日甲寅时生，先受破败而后能发达，命主显贵。生于未月，天干得到制伏，显贵。生于午月，没有克制，此人聪明，常与贵人交往。生于辰戌丑未月，自身健旺；生于亥月或卯月，七煞旺盛；只要有印绶，或得制伏，命主显贵。年月柱只有乙丑，官至光禄大夫。"
            ' Only a 午 month is tested here. The clause drops the passage's leading condition and
            ' keeps its consequence.
            If BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "生于午月，没有克制，此人聪明，常与贵人交往。"
            ' Any of the four 辰, 戌, 丑 and 未 months adds the same clause.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "生于辰戌丑未月，自身健旺，显贵。"
            ' A 卯 or 亥 month qualifies only when ElementTally24 plus ElementTally21 is above zero,
            ' so one positive tally is enough. Example: tallies 0 and 1 give 1 > 0, and the clause
            ' is added. Both at 0 give 0, and nothing is added.
            If (BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥") And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) > 0 Then BaziChart.TextD = BaziChart.TextD & "生于亥月或卯月，七煞旺盛，柱有印绶，显贵。"
            ' The whole month pillar is compared with 乙丑. A 乙丑 year pillar on its own does not
            ' trigger this clause.
            If FourPillarsChart.PillarGanZhi(2) = "乙丑" Then BaziChart.TextD = BaziChart.TextD & "生于乙丑月，官运亨通。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊子日乙卯时生，时日相刑，伤妻害子，自成自立。如果年月支再遇上子卯相刑，主官至御史。年月支是午酉，这样子午卯酉四正全，应以贵格论，主大贵。"
            ' The year and month branches must be 子 and 卯, in either order. 子 with 子, or 卯 with 卯,
            ' fails.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "年月支再遇上子卯相刑，官运亨通。"
            ' The same two-position test, here for 午 and 酉. With this block's 子 day branch and 卯
            ' hour branch, that pair makes up the 子午卯酉 set the clause names.
            If (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "午") Then BaziChart.TextD = BaziChart.TextD & "年月支是午酉，这样子午卯酉四正全，应以贵格论，主大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊子日丙辰时生，生于春季，有贵人扶助，生于夏季，一生劳碌。生于秋季，大权在握，只是命短。生于冬季，以财星论，如果通火土气，且有依托的，显贵。"
            ' In these blocks each season is a pair of month branches: spring is 寅卯, summer 巳午,
            ' autumn 申酉 and winter 亥子. A 辰, 未, 戌 or 丑 month matches none of the four seasonal
            ' lines.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊子日丙辰时生，生于春季，有贵人扶助。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊子日丙辰时生，生于夏季，一生劳碌。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊子日丙辰时生，生于秋季，可掌大权。"
            ' A winter month alone is not enough. The year branch must also be 巳 or 午. Example:
            ' month 子 with year 午 adds the clause. Month 子 with year 寅 adds nothing.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午") Then BaziChart.TextD = BaziChart.TextD & "戊子日丙辰时生，生于冬季，以财星论，通火土气，且有依托的，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            DayPillarReadings.PendingText = "戊子日丁巳时生，显贵。生于子月，以正财格论，自身健旺，命主官运亨通。年月支是亥丑，官位至尊，富贵双全。"
            ' The clause's strong-self condition is tested as PillarIndex strictly above 5. A
            ' value of 5 fails and 6 passes. The month branch must also be 子.
            If BaziChart.PillarNames(4) = "子" And BaZiPatternDeterminer.PillarIndex > 5 Then BaziChart.TextD = BaziChart.TextD & "生于子月，以正财格论，自身健旺，命主官运亨通。"
            ' 亥 and 丑 must occupy the year and month branches in either order. Two equal branches
            ' never match.
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD = BaziChart.TextD & "年月支是亥丑，官位至尊，富贵双全。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊子日戊午时生，生于巳寅戌月，官至御史。生于夏季，应先受刑而后发达，运旺之处，官运通；受灾时，破散祖业。"
            ' A 巳, 寅 or 戌 month adds this clause. A 午 month falls through to the next line
            ' instead.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊子日戊午时生，生于巳寅戌月，官至御史，官运亨通。"
            If BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊子日戊午时生，生于午月，应先受刑而后发达。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊子日己未时生，时日相害，伤妻害子，早年艰苦，晚年较好。如果月通土气，且行财官运，显贵；如果月通水木气，行身旺运，显贵。"
            ' GetBranchElement turns the month branch into an element character, and the result is
            ' compared with 土. The clause also requires 辰 in at least one of SplitCharacters(2..5,
            ' 2), which the clause calls the 财官 luck.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD = BaziChart.TextD & "月通土气，且行财官运，显贵。"
            ' GetBranchElement is called twice with the same month branch. A 水 or 木 result,
            ' together with 午 in the scanned column, adds the clause.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD = BaziChart.TextD & "如果月通水木气，行身旺运，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊子日庚申时生，如果生于子月或亥月，也入合禄格，贵显。"
            ' A 亥 or 子 month is the only condition for this 庚申 hour clause.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊子日庚申时生，生于子月或亥月，也入合禄格，贵显。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊子日辛酉时生，生于巳酉丑月，伤官伤尽，如果行财旺运，从事武职，官至御史。（伤官伤不尽，为官僚所迫害、嫉妒、伤感、迷惑时多。）"
            ' Three conditions must all hold. The month is 巳, 酉 or 丑. 子 appears somewhere in
            ' SplitCharacters(2..5, 2). ElementTally23, 22, 32 and 33 sum to exactly zero.
            ' Example: tallies 0, 0, 1, 0 give a sum of 1, which blocks the text even when the
            ' month and luck conditions both hold.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally32 + StemBranchRules.ElementTally33 = 0 Then BaziChart.TextD = BaziChart.TextD & "戊子日辛酉时生，生于巳酉丑月，伤官伤尽，如果行财旺运，从事武职，官至御史。（伤官伤不尽，为官僚所迫害、嫉妒、伤感、迷惑时多。）"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊子日壬戌时生，生于申酉戌月，家财丰盈。生于辰戌丑未月，或刑或冲，将墓门打开，这对主人都很有利的。"
            ' A 申, 酉 or 戌 month adds the wealth clause.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊子日壬戌时生，生于申酉戌月，家财丰盈。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "戊子日壬戌时生，生于辰丑未月，喜刑冲月令，将库门打开，这对命主很有利。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊子" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊子日癸亥时生，年月柱中没有戊字来破坏格局，显贵。年月支是申子，且行东南运，或是亥卯，行南方运，皆主显贵。年月支有巳午未，自身健旺，主大贵。"
            ' Both stems are tested with <>, so the clause is added whenever neither the year stem
            ' nor the month stem is 戊. No branch or luck condition applies.
            If BaziChart.PillarNames(1) <> "戊" And BaziChart.PillarNames(3) <> "戊" Then BaziChart.TextD = BaziChart.TextD & "戊子日癸亥时生，年月柱中没有戊字来破坏格局，显贵。"
            ' The 申 and 子 pair may appear in either order. 辰 must also appear in the scanned
            ' column, which the clause names the 东南 luck.
            If ((BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申")) And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD = BaziChart.TextD & "戊子日癸亥时生，年月支是申子，且行东南运，显贵。"
            ' The 亥 and 卯 pair may appear in either order, and 午 must appear in the scanned column
            ' for the southern luck. The appended text keeps its repeated 是.
            If ((BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥")) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD = BaziChart.TextD & "戊子日癸亥时生，年月支是是亥卯，行南方运，显贵。"
            ' Year and month must be two different branches from 巳, 午 and 未. Example: a 巳 year
            ' with a 未 month passes. A 午 year with a 午 month fails.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "戊子日癸亥时生，年月支有巳午未，自身健旺，主大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊寅日壬子时生，生于卯月，以正官格论，显贵。生于夏季，乖戾。秋季，难得顺利。年月支是丑酉，吉利。此命忌讳：生于庚辰月、己巳月，受刑；己亥月，受凶刑。"
            ' Only a 卯 month adds the 正官 clause for the 戊寅 day with the 壬子 hour.
            If BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬子时生，生于卯月，以正官格论，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬子时生，生于夏季，乖戾。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬子时生，生于秋季，难得顺利。"
            ' 丑 and 酉 may appear in either order. The second half of the Or writes the month test
            ' first, but it is the same check.
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(4) = "丑" And BaziChart.PillarNames(2) = "酉") Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬子时生，年月支是丑酉，吉利。"
            ' The listed month pillars are each compared in full. A 庚辰, 己巳 or 己亥 month appends one
            ' combined warning clause.
            If FourPillarsChart.PillarGanZhi(2) = "庚辰" Or FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "己亥" Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬子时生，生于庚辰月、己巳月、己亥月，此命不吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊寅日癸丑时生，生于寅月或巳午未戌月，如果戊癸化火，即以吉命论。生于秋冬两季，是普通的命。"
            ' This line covers 寅, 巳, 午, 未 and 戌 months, and the next line covers 申, 酉, 亥 and 子. 卯,
            ' 辰 and 丑 months get neither clause.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊寅日癸丑时生，生于寅月或巳午未戌月，戊癸化火，以吉命论。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊寅日癸丑时生，生于秋冬两季，是普通的命。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊寅日甲寅时生，自身健旺，但兄弟难得在一起生活。生于午月，羊刃、印绶带七煞；生于子月，有正财生扶七煞，透出天干加以制伏；生于亥月或卯未月，柱中七煞旺而自身柔弱，天干透出羊刃，如果行西南运，能握军务重权；年月支是巳丑戌，自身健旺，能抗七煞侵害；是酉丑申，能制伏七煞，上述各种情况皆主大贵。担心的是，劫财、七煞克制自身，这样会变为凶命。"
            If BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "生于午月，羊刃、印绶带七煞，命贵。"
            If BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "生于子月，有正财生扶七煞，命贵。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "生于亥月或卯未月，柱中七煞旺而自身柔弱，行西南运，如从军可掌大权。"
            ' Both branches must be distinct members of 巳, 丑 and 戌.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是巳丑戌，自身健旺，能抗七煞侵害，命贵。"
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "申") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "申") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是酉丑申，能制伏七煞，命贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊寅日乙卯时生，年月支是亥子，此命妻子贤能，孩子孝顺，显贵。年月支只有卯或辰，吉利；年月支是寅巳也以吉命论。"
            ' 亥 and 子 may appear in either order. The appended text changes the passage's 妻子 to
            ' 配偶.
            If (BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "亥") Then BaziChart.TextD = BaziChart.TextD & "戊寅日乙卯时生，年月支是亥子，此命配偶贤能，孩子孝顺，显贵。"
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD = BaziChart.TextD & "戊寅日乙卯时生，年月支是寅巳，显贵。"
            ' The clause needs both branches to be 卯, or both to be 辰. A mixed 卯 and 辰 pair fails.
            If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "辰") Then BaziChart.TextD = BaziChart.TextD & "戊寅日乙卯时生，年月支只有卯或辰，吉利。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊寅日丙辰时生，以龙吟虎啸格论，中年即显大贵。生于子月，行北方运，土气旺盛，任三品之官；行东方运，官至御史。年月支是丑辰，官至四五品。生于寅年或午戌年，通土气月，行木火运，官位至尊。"
            ' A 子 month with 丑 in the scanned column adds the clause, which rewords the passage's
            ' two luck directions into one 东北 luck.
            If BaziChart.PillarNames(4) = "子" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "生于子月，行东北方运，土气旺盛，官运很好。"
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD = BaziChart.TextD & "年月支是丑辰，官运很好。"
            ' Three conditions must all hold. The year branch is 寅, 午 or 戌. The month branch's
            ' element is 土. 辰 appears in the scanned column. Example: a 午 year, a 未 month and 辰 in
            ' row 3 add the clause.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD = BaziChart.TextD & "生于寅年或午戌年，通土气月，行木火运，官位至尊。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            DayPillarReadings.PendingText = "戊寅日丁巳时生，寅巳相刑，伤妻害子。生于午月，且行东北运，官至御史。年月支是寅午，官至四品。"
            ' 寅 and 午 may appear in either order.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD = BaziChart.TextD & "年月支是寅午，官运很好。"
            If BaziChart.PillarNames(4) = "午" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "生于午月，且行东北运，官至御史。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊寅日戊午时生，生于戌月，与寅午合火局，天干透出癸，与戊化火，如果适得天时地利的，显贵。年月支是申子，两者会水，而日时支寅午会火，水在上而火在下，有既济之妙；生于辰月，亦有既济之象；生于酉月，以伤官论；生于未月，以官星、印绶论，都应以吉命论。"
            ' The month must be 戌, and 癸 must appear as either the year stem or the month stem.
            If BaziChart.PillarNames(4) = "戌" And (BaziChart.PillarNames(1) = "癸" Or BaziChart.PillarNames(3) = "癸") Then BaziChart.TextD = BaziChart.TextD & "戊寅日戊午时生，生于戌月，与寅午合火局，天干透出癸，与戊化火，如果适得天时地利的，显贵。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "戊寅日戊午时生，生于辰月、酉月、未月，吉命。"
            ' 申 and 子 may appear in either order. The clause spells out the 水 above, 火 below
            ' reading.
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD = BaziChart.TextD & "戊寅日戊午时生，年月支是申子，两者会水，而日时支寅午会火，水在上而火在下，有既济之妙，吉命。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊寅日己未时生，先受磨难而后能享福，有贵人扶助，即使不贵显也可富裕。如果年干或月干能透出甲，即可制伏羊刃，地支是午未，自身健旺，七煞、羊刃明显，命主大贵。"
            ' 甲 must appear as the year or month stem, and the month must be 午 or 未. Each half can
            ' be met by either of its options.
            If (BaziChart.PillarNames(1) = "甲" Or BaziChart.PillarNames(3) = "甲") And (BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD = BaziChart.TextD & "年干或月干透甲，可制伏羊刃，地支是午未，自身健旺，七煞、羊刃明显，命主大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊寅日庚申时生，先受凶刑而后发达，如果生于寅月，以食禄制煞论，显贵。"
            ' Only a 寅 month is tested.
            If BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "生于寅月，以食禄制煞论，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊寅日辛酉时生，月通土气，行西北运，即使不贵显也富足。"
            ' The month branch's element must be 土, and 戌 must appear in the scanned column.
            If LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD = BaziChart.TextD & "戊寅日辛酉时生，月通土气，行西北运，即使不贵显也富足。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊寅日壬戌时生，年月支是寅午戌辰，行金水运，大贵。"
            ' Year and month must be two different branches from 寅, 午, 戌 and 辰, and 戌 must appear
            ' in the scanned column. Example: a 寅 year, a 辰 month and 戌 in row 5 add the clause.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "辰") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "辰") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD = BaziChart.TextD & "戊寅日壬戌时生，年月支是寅午戌辰，行金水运，大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊寅" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊寅日癸亥时生，生于午月或未月，会成火局，应以高命论。生于春季，官煞混杂，只能保持温饱，衣禄一般。年月支是酉丑，官至三品。"
            ' 午 and 未 months add the fire-frame clause, and the next line covers spring. No month
            ' can satisfy both.
            If BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊寅日癸亥时生，生于午月或未月，会成火局，应以高命论。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊寅日癸亥时生，生于春季，官煞混杂，只能保持温饱，衣禄一般。"
            ' 酉 and 丑 may appear in either order. The clause gives no rank.
            If (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD = BaziChart.TextD & "戊寅日癸亥时生，年月支是酉丑，官运亨通。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊辰日壬子时生，生于春季，财官两旺，显贵。生于夏季，乖戾，难得顺心，冬季财旺，如果行西南运，官至五六品。此命忌讳：生于庚辰月、辛巳月、乙丑月，皆有凶刑破害。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊辰日壬子时生，生于春季，财官两旺，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊辰日壬子时生，生于夏季，乖戾，难得顺心。"
            ' A winter month adds the clause only when 未 appears in the scanned column, which the
            ' clause calls the 西南 luck.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD = BaziChart.TextD & "戊辰日壬子时生，生于冬季财旺，如果行西南运，官至五六品。"
            ' The three month pillars are each compared in full. 庚辰, 辛巳 or 乙丑 appends one combined
            ' warning.
            If FourPillarsChart.PillarGanZhi(2) = "庚辰" Or FourPillarsChart.PillarGanZhi(2) = "辛巳" Or FourPillarsChart.PillarGanZhi(2) = "乙丑" Then BaziChart.TextD = BaziChart.TextD & "戊辰日壬子时生，生于庚辰月、辛巳月、乙丑月，此命不吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊辰日癸丑时生，生于寅月或巳午未戌月，戊癸化火，命主得地；生申子辰月，形成财局，也以吉命论。年月柱中布满土，四库具全，是贵人命。"
            ' The 寅, 巳, 午, 未 and 戌 months and the 申, 子 and 辰 months of the next line do not
            ' overlap. 卯, 酉, 亥 and 丑 months get neither clause.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸丑时生，生于寅月或巳午未戌月，戊癸化火，命主得地，吉命。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸丑时生，生申子辰月，形成财局，也以吉命论。"
            ' Either order qualifies: a 戌 year with a 未 month, or a 未 year with a 戌 month.
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸丑时生，年月柱中布满土，四库具全，是贵人命。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊辰日甲寅时生，时柱上有偏官、印绶夹带七煞，柱中有庚或辛制伏煞神，显贵。生于辰戌丑未月，自身健旺，命主显贵。"
            ' TenGodInStems(1) or (2) being True is the only test here. There is no month or
            ' branch condition.
            If (FourPillarsChart.TenGodInStems(1) = True Or FourPillarsChart.TenGodInStems(2) = True) Then BaziChart.TextD = BaziChart.TextD & "戊辰日甲寅时生，时柱上有偏官、印绶夹带七煞，柱中有庚或辛制伏煞神，显贵。"
            ' Any of the four 辰, 戌, 丑 and 未 months adds the strong-self clause.
            If BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "辰" Then BaziChart.TextD = BaziChart.TextD & "戊辰日甲寅时生，生于辰戌丑未月，自身健旺，命主显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊辰日乙卯时生，自身孤伶，但属贵命。年月支是巳卯，自身强健，且官星旺盛，命主光宗耀祖，其妻贤子孝。"
            ' This append has no condition, so every chart with a 戊辰 day and an 乙卯 hour gets this
            ' sentence in TextD, before the gated clause.
            BaziChart.TextD = BaziChart.TextD & "戊辰日乙卯时生，自身孤伶，但属贵命。"
            ' Four conditions are joined by And: the 巳/卯 year and month pair in either
            ' order, PillarIndex strictly above 5, and TenGodInStems(1) or (2) True.
            If ((BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "巳")) And BaZiPatternDeterminer.PillarIndex > 5 And (FourPillarsChart.TenGodInStems(1) = True Or FourPillarsChart.TenGodInStems(2) = True) Then BaziChart.TextD = BaziChart.TextD & "年月支是巳卯，自身强健，且官星旺盛，命主光宗耀祖，其妻贤子孝。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊辰日丙辰时生，克制父亲而后发达，生遇月令，行东北方运，富足；通水木气月，行身旺运，显贵。"
            ' The month branch's element must be 土 or 火, and 丑 must appear in the scanned column.
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "土" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "火") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "戊辰日丙辰时生，克制父亲而后发达，生遇月令，行东北方运，富足。"
            If (LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "水" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(4)) = "木") And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then BaziChart.TextD = BaziChart.TextD & "戊辰日丙辰时生，通水木气月，行身旺运，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            DayPillarReadings.PendingText = "戊辰日丁巳时生，生于巳酉丑月，此命风流倜傥、手握重权。年月柱中没有财星、官星，以青云得路格论。生于亥月或戌月，行南方运，有五六品之官。生于申月，行北方运，显贵。"
            ' A 巳, 酉 or 丑 month adds the clause.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD = BaziChart.TextD & "戊辰日丁巳时生，生于巳酉丑月，此命风流倜傥、手握重权。"
            ' ElementTotals(1) plus ElementTotals(2) must be exactly zero. No month or branch is
            ' tested, so this clause can accompany any of the others in the block.
            If FourPillarsChart.ElementTotals(1) + FourPillarsChart.ElementTotals(2) = 0 Then BaziChart.TextD = BaziChart.TextD & "戊辰日丁巳时生，年月柱中没有财星、官星，以青云得路格论，显贵。"
            ' A 亥 or 戌 month adds the clause when 巳 appears in the scanned column.
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "巳" Or FourPillarsChart.SplitCharacters(3, 2) = "巳" Or FourPillarsChart.SplitCharacters(4, 2) = "巳" Or FourPillarsChart.SplitCharacters(5, 2) = "巳") Then BaziChart.TextD = BaziChart.TextD & "戊辰日丁巳时生，生于亥月或戌月，行南方运，官运不错。"
            ' A 申 month adds the clause when 子 appears in the scanned column.
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD = BaziChart.TextD & "戊辰日丁巳时生，生于申月，行北方运，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊辰日戊午时生，以拱禄格论，年月支中没有寅巳甲乙字，显贵。年月支是卯申，事从武职；有酉丑亥，且行南方运，显贵。"
            ' Four counters, TenGodCounts(1), TenGodCounts(2), TwelveStageCounts(3) and
            ' TwelveStageCounts(6), must add up to exactly zero. Example: any single counter at 1
            ' with the rest at 0 gives 1, which blocks the clause.
            If FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(6) = 0 Then BaziChart.TextD = BaziChart.TextD & "年月柱中没有寅巳甲乙字，显贵。"
            ' 卯 and 申 may appear in either order.
            If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD = BaziChart.TextD & "年月支是卯申，事从武职，显贵。"
            ' Year and month must be two different branches from 酉, 丑 and 亥, and 午 must appear in
            ' the scanned column.
            If (BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD = BaziChart.TextD & "年月支是酉丑亥，且行南方运，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊辰日己未时生，生于春冬两季，行北方运，既富且贵。"
            ' The month must be 寅, 卯, 亥 or 子, and 亥 must appear in the scanned column.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "亥" Or FourPillarsChart.SplitCharacters(3, 2) = "亥" Or FourPillarsChart.SplitCharacters(4, 2) = "亥" Or FourPillarsChart.SplitCharacters(5, 2) = "亥") Then BaziChart.TextD = BaziChart.TextD & "戊辰日己未时生，生于春冬两季，行北方运，既富且贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊辰日庚申时生，以专食合禄论，生于寅年寅月，二寅不怕一申来冲，也应以贵命论。"
            ' Both the year branch and the month branch must be 寅.
            If BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "生于寅年寅月，二寅不怕一申来冲，以贵命论。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊辰日辛酉时生，年月支是丑未，如果天干透出财星，显贵。如果生于癸巳月，柱中有词馆学堂，主科举及第。生于寅年或申巳亥年，那么时柱就犯了狼籍煞，难以安享晚年。"
            ' 丑 and 未 may appear in either order, and TenGodInStems(5) or (6) must be True.
            If ((BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "丑")) And (FourPillarsChart.TenGodInStems(5) = True Or FourPillarsChart.TenGodInStems(6) = True) Then BaziChart.TextD = BaziChart.TextD & "戊辰日辛酉时生，年月支是丑未，如果天干透出财星，显贵。"
            ' The month pillar must be exactly 癸巳, and at least one of the two star counters must
            ' be nonzero.
            If FourPillarsChart.PillarGanZhi(2) = "癸巳" And (StarRules.CiGuanStar <> 0 Or StarRules.XueTangStar <> 0) Then BaziChart.TextD = BaziChart.TextD & "戊辰日辛酉时生，生于癸巳月，柱中有词馆学堂，主科举及第。"
            ' Only the year branch is tested. A 寅, 申, 巳 or 亥 year appends the warning whatever the
            ' month.
            If BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "亥" Then BaziChart.TextD = BaziChart.TextD & "戊辰日辛酉时生，生于寅年或申巳亥年，那么时柱就犯了狼籍煞，难以安享晚年。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊辰日壬戌时生，时日并冲，伤害妻子，如果戊土厚实，大贵。生于卯月，行火金运，中贵。生于寅月或午戌月，行西南运，极贵。"
            ' A 卯 month with 未 in the scanned column adds the clause.
            If BaziChart.PillarNames(4) = "卯" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD = BaziChart.TextD & "生于卯月，行火金运，中贵。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD = BaziChart.TextD & "生于寅月或午戌月，行西南运，命贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊辰" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊辰日癸亥时生，生于亥月或子月，以财官格论，即使不贵显也富裕。年月支是寅卯，贵显。生于夏季，从事教育工作。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸亥时生，生于亥月或子月，以财官格论，即使不贵显也富裕。"
            ' 寅 and 卯 may appear in either order.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸亥时生，年月支是寅卯，贵显。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊辰日癸亥时生，生于夏季，从事教育工作。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊午日壬子时生，时日相冲，伤妻害子。年月支是巳午，官至御史；是寅卯亥，官至六卿。生于申月，且行木火运，被封为侯伯。此命忌讳：丙午月，自身有残疾；癸亥月，自身刑伤，乃至夭折。年月支只有子午，或者是丑戌，而丑戌相刑，因此，上述两种情况都主大贵。"
            ' 巳 and 午 may appear in either order.
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳") Then BaziChart.TextD = BaziChart.TextD & "年月支是巳午，官运亨通。"
            ' Year and month must be two different branches from 寅, 卯 and 亥.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是寅卯亥，官运亨通。"
            ' A 申 month with 辰 in the scanned column adds the clause.
            If BaziChart.PillarNames(4) = "申" And (FourPillarsChart.SplitCharacters(2, 2) = "辰" Or FourPillarsChart.SplitCharacters(3, 2) = "辰" Or FourPillarsChart.SplitCharacters(4, 2) = "辰" Or FourPillarsChart.SplitCharacters(5, 2) = "辰") Then BaziChart.TextD = BaziChart.TextD & "生于申月，且行木火运，官运亨通。"
            ' A 丙午 or 癸亥 month pillar, compared in full, appends the warning.
            If FourPillarsChart.PillarGanZhi(2) = "丙午" Or FourPillarsChart.PillarGanZhi(2) = "癸亥" Then BaziChart.TextD = BaziChart.TextD & "生于丙午月、癸亥月，此命不吉。"
            ' 子 and 午 may appear in either order.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "年月支只有子午，命贵。"
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD = BaziChart.TextD & "年月支只有丑戌，命贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊午日癸丑时生，年月支是寅午未戌，主人贤能，事业兴旺，掌有大权。"
            ' Year and month must be two different branches from 寅, 午, 未 and 戌.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "戊午日癸丑时生，年月支是寅午未戌，主人贤能，事业兴旺，掌有大权。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊午日甲寅时生，日支中有羊刃，时支中有偏官，午寅相合，即以羊刃合七煞，显贵。生于巳酉丑月，伤官、食神健旺，制伏七煞不应太过，年月支是寅卯辰巳戌子，天干得到制伏，皆主大贵。"
            ' A 巳, 酉 or 丑 month adds the clause.
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD = BaziChart.TextD & "生于巳酉丑月，伤官、食神健旺，制伏七煞适宜，命贵。"
            ' Year and month must be two different branches from a six-branch set. Example: a 子
            ' year with a 戌 month passes. A 子 year with a 子 month fails.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "子") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是寅卯辰巳戌子，天干得到制伏，命贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊午日乙卯时生，此命入羊刃格，如果乙木正官制伏羊刃即便是福，年月支有子寅卯辰午未申亥，都主显贵。"
            ' Year and month must be two different branches from the eight listed.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "申" Or BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "子") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "戊午日乙卯时生，此命入羊刃格，年月支有子寅卯辰午未申亥，命贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊午日丙辰时生，年月支是亥卯，行东北运，富贵双全；是未丑，行西南运，官至御史至风宪。"
            ' 亥 and 卯 may appear in either order, and 丑 must appear in the scanned column.
            If ((BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "亥")) And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "戊午日丙辰时生，年月支是亥卯，行东北运，富贵双全。"
            ' 未 and 丑 may appear in either order. 未 in the scanned column then also counts as the
            ' 西南 luck.
            If ((BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "未")) And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD = BaziChart.TextD & "戊午日丙辰时生，年月支是未丑，行西南运，官运亨通。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            ' No clause follows in this block, so this day and hour pair sets PendingText and
            ' never adds anything to TextD.
            DayPillarReadings.PendingText = "戊午日丁巳时生，命柱中没有甲乙卯寅，应以日禄归时格论，况且戊禄在时柱，丁禄在日柱，互换禄位，故此命清高尊贵。如行伤官运、食神、印绶运，吉利。命柱中有甲乙卯寅未字，以官星、印绶为用神，也一样显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊午日戊午时生，先受刑而后能发达，但大多不得善终。年月支是寅巳午戌，以印绶论，大贵。年月支只有午，从事武职，掌握重权，名震边陲。年月支有亥卯未申，富贵双全。"
            ' Year and month must be two different branches from 寅, 巳, 午 and 戌.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是寅巳午戌，以印绶论，大贵。"
            ' Year and month must be two different branches from 亥, 卯, 未 and 申.
            If (BaziChart.PillarNames(2) = "亥" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "申") And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "申") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支有亥卯未申，富贵双全。"
            If BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "年月支只有午，从事武职，掌握重权，名震边陲。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊午日己未时生，羊刃偏官，主人机敏而有谋略，命主短寿，否则，就要重立家室。年月支是午亥，行金土运，显贵；是申酉，富裕。"
            ' 亥 and 午 may appear in either order, and 申 must appear in the scanned column.
            If ((BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "亥")) And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then BaziChart.TextD = BaziChart.TextD & "年月支是午亥，行金土运，显贵。"
            ' 申 and 酉 may appear in either order.
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "申") Then BaziChart.TextD = BaziChart.TextD & "年月支是申酉，富裕。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊午日庚申时生，年月支有未酉丑，柱中没有丙甲卯寅，以合禄格论，行西北运，显贵；如果有甲丙，而适逢神煞藏没，以四柱纯阳格论，大贵。"
            ' Year and month must be two different branches from 未, 酉 and 丑. TenGodCounts(1),
            ' TenGodCounts(3), TwelveStageCounts(3) and TwelveStageCounts(4) must also sum to
            ' exactly zero.
            If (BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "酉" Or BaziChart.PillarNames(2) = "丑") And (BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(2) <> BaziChart.PillarNames(4)) And (FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(4) = 0) Then BaziChart.TextD = BaziChart.TextD & "戊午日庚申时生，年月支有未酉丑，柱中没有丙甲卯寅，以合禄格论，行西北运，显贵。"
            ' 甲 and 丙 must sit in the two stem positions, in either order.
            If (BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(3) = "丙") Or (BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(3) = "甲") Then BaziChart.TextD = BaziChart.TextD & "戊午日庚申时生，柱有甲丙，以四柱纯阳格论，大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊午日辛酉时生，生于春夏两季，衣禄一般。生于秋季，伤官伤尽，虽有权势，但寿年短促。生于冬季，于妻子、小孩不利。"
            ' Spring and summer are tested together as four month branches.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD = BaziChart.TextD & "戊午日辛酉时生，生于春夏两季，衣禄一般。"
            ' A 申 or 酉 month adds the clause. The appended wording softens the passage's 寿年短促.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD = BaziChart.TextD & "戊午日辛酉时生，生于秋季，伤官伤尽，虽有权势，但恐寿不长。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "戊午日辛酉时生，生于冬季，不利配偶和子女。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊午日壬戌时生，生于寅午戌月，时岁丁火多，以印绶格论，主人难免孤独，先受磨难而后能享福，即使不显贵也会富裕。生于卯月，官星制伏羊刃，吉利。"
            ' A 寅, 午 or 戌 month adds the 印绶 clause.
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "午") Then BaziChart.TextD = BaziChart.TextD & "戊午日壬戌时生，生于寅午戌月，以印绶格论，主人难免孤独，先受磨难而后能享福。"
            ' Only a 卯 month is tested.
            If BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊午日壬戌时生，生于卯月，官星制伏羊刃，吉利。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊午" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊午日癸亥时生，以贵人命论。年月支是寅巳，土气、水气旺盛，任六七品官。年月支有卯未辰丑，都以吉命论。"
            ' 寅 and 巳 may appear in either order.
            If (BaziChart.PillarNames(2) = "寅" And BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "寅") Then BaziChart.TextD = BaziChart.TextD & "年月支是寅巳，土气、水气旺盛，官运不错。"
            ' Only the month branch is tested here, even though the clause speaks of 年月支.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD = BaziChart.TextD & "年月支有卯未辰丑，以吉命论。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊申日壬子时生，此命应先受一番艰辛而后能兴旺发达。年月支是子酉，时柱中有偏官，显贵；是巳午未戌，自身有制合，用财纯正，以吉命论；是申酉，食神、伤官滋生财星，如果能透出年月干是甲乙的，命主富贵双全。此命忌讳，己巳月，受刑害；壬午月，受刑伤，乃至夭折；癸亥月，孤伶贫穷。"
            ' 子 and 酉 may appear in either order.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "年月支是子酉，显贵。"
            ' Year and month must be two different branches from 巳, 午, 未 and 戌.
            If (BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "年月支是巳午未戌，自身有制合，用财纯正，以吉命论。"
            ' 申 and 酉 may appear in either order, and TenGodInStems(1) or (2) must be True.
            If ((BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "申")) And (FourPillarsChart.TenGodInStems(1) = True Or FourPillarsChart.TenGodInStems(2) = True) Then BaziChart.TextD = BaziChart.TextD & "是申酉，食神、伤官滋生财星，如果能透出年月干是甲乙的，命主富贵双全。"
            ' Three month pillars are each compared in full for the warning.
            If FourPillarsChart.PillarGanZhi(2) = "己巳" Or FourPillarsChart.PillarGanZhi(2) = "壬午" Or FourPillarsChart.PillarGanZhi(2) = "癸亥" Then BaziChart.TextD = BaziChart.TextD & "生于己巳月、壬午月、癸亥月，此命不吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊申日癸丑时生，生于辰戌丑未午月，是富贵命，但沉迷酒色，生于夏季，行东方运，属贵人命。生于秋冬，财旺生官，若身衰，不夭即贫。"
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊申日癸丑时生，生于辰戌丑未午月，是富贵命。"
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD = BaziChart.TextD & "戊申日癸丑时生，生于夏季，行东方运，属贵人命。"
            ' The weak-self condition is PillarIndex strictly below -5. A value of -5 fails and -6
            ' passes. The month must also be 申, 酉, 亥 or 子.
            If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And BaZiPatternDeterminer.PillarIndex < -5 Then BaziChart.TextD = BaziChart.TextD & "戊申日癸丑时生，生于秋冬，财旺生官，身衰，此命不吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊申日甲寅时生，生于申酉月，伤官带七煞，土气健旺，显贵。年月支是丑卯，叫做去煞留官，大贵；如果行金火运，官位至尊。"
            ' A 申 or 酉 month adds the clause.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊申日甲寅时生，生于申酉月，伤官带七煞，土气健旺，显贵。"
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD = BaziChart.TextD & "戊申日甲寅时生，年月支是丑卯，叫做去煞留官，大贵。"
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "卯") Or (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "丑") Then
                ' Inside the outer pair test, 未 in the scanned column adds the luck clause.
                If (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未") Then BaziChart.TextD = BaziChart.TextD & "行火金运，官运亨通。"
            End If
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊申日乙卯时生，中年败破祖业。生于春季，显贵。生于夏季，有贵人扶助。生于秋季，孤苦伶仃；生于冬季，富贵双全。生于巳月，且行木火运，有五品之官。"
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "生于春季，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "生于夏季，有贵人扶助。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "生于秋季，孤苦伶仃。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "生于冬季，富贵双全。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊申日丙辰时生，生于辰戌丑未月，显贵。不通土气月，而能行土运也一样显贵。"
            ' Only the four 辰, 戌, 丑 and 未 months are tested.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "戊申日丙辰时生，生于辰戌丑未月，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            DayPillarReadings.PendingText = "戊申日丁巳时生，生于春夏两季，衣禄平常。秋季，败散家业。冬季，富贵双全。如果行木金运，以吉命论。"
            ' Spring and summer are four branches here, autumn and winter two each.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊申日丁巳时生，生于春夏两季，衣禄平常。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊申日丁巳时生，生于秋季，不利家业。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊申日丁巳时生，生于冬季，富贵双全。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊申日戊午时生，以拱贵格论，年月支有寅，且行南方运，官至御史；有午，显贵长寿；有戌，命主显贵。年月支都是未，或年支是巳，大贵。"
            ' 寅 may be either the year branch or the month branch, and 午 must appear in the
            ' scanned column.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(4) = "寅") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD = BaziChart.TextD & "年月支有寅，且行南方运，官至御史。"
            If BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "年月支有午，显贵长寿。"
            If BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "年月支有戌，命主显贵。"
            ' Year and month must both be 未, or the year must be 巳.
            If (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "未") Or BaziChart.PillarNames(2) = "巳" Then BaziChart.TextD = BaziChart.TextD & "年月支都是未，或年支是巳，大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊申日己未时生，以贵人命论，行财官运，发福，但惧怕有寅相冲，反而变凶。"
            ' 寅 in either the year or the month branch adds the warning.
            If BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "有寅来冲申，此命不吉。"
            ' Only the scanned column is tested. Any 丑 there adds the clause, with no branch
            ' condition.
            If (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "行财官运，发福。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊申日庚申时生，自身与禄位同穴，富贵双全。年月支有子辰未酉，行西方运，以合禄格论，官至三四品。年月是丑戌，吉利；是辰戌，受克伤，衣禄一般，年月是亥巳，行东北运，官至一二品。"
            ' Year and month must be two different branches from 子, 辰, 未 and 酉, and 申 must appear
            ' in the scanned column.
            If (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "辰" Or BaziChart.PillarNames(2) = "未" Or BaziChart.PillarNames(2) = "酉") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "未" Or BaziChart.PillarNames(4) = "酉") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then BaziChart.TextD = BaziChart.TextD & "年月支有子辰未酉，行西方运，以合禄格论，官运亨通。"
            ' 丑 and 戌 may appear in either order.
            If (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD = BaziChart.TextD & "年月支是丑戌，吉利。"
            ' 辰 and 戌 may appear in either order.
            If (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "戌") Or (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "辰") Then BaziChart.TextD = BaziChart.TextD & "年月支是辰戌，衣禄一般。"
            ' 亥 and 巳 may appear in either order, and 丑 must appear in the scanned column.
            If ((BaziChart.PillarNames(2) = "亥" And BaziChart.PillarNames(4) = "巳") Or (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "亥")) And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "年月支是亥巳，行东北运，官运亨通。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊申日辛酉时生，年月支有戌亥丑子，有权有势。"
            ' Year and month must be two different branches from 子, 戌, 丑 and 亥.
            If (BaziChart.PillarNames(2) = "子" Or BaziChart.PillarNames(2) = "戌" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "亥") And (BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "亥") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "戊申日辛酉时生，年月支有戌亥丑子，有权有势。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊申日壬戌时生，生于春季，显贵。生于夏季，衣禄一般。生于秋季，富贵双全。生于冬季，衣禄平常。"
            ' Each season adds its own clause. 辰, 未, 戌 and 丑 months add none.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊申日壬戌时生，生于春季，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊申日壬戌时生，生于夏季，衣禄一般。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊申日壬戌时生，生于秋季，富贵双全。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊申日壬戌时生，生于冬季，衣禄平常。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊申" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊申日癸亥时生，年月支是子未，祖业薄微，要么因妻致富，否则，即使移根换叶，仍难免摆脱贫困。"
            ' 子 and 未 may appear in either order.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "戊申日癸亥时生，年月支是子未，祖业薄微。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "壬子" Then
            DayPillarReadings.PendingText = "戊戌日壬子时生，年月支是寅巳午，此命以弃财留印论，官至三四品。经书说：能够见义忘利，取印舍财就是这个意思。年月支是子酉，官至五品翰林。年月支都是酉，且行水木运，此命大富大贵。忌讳的是，戊午月，犯刑或命薄；辛卯月，败散家业，且受凶刑；癸丑月，受刑伤；庚午月，贫苦而眼疾。"
            ' Year and month must be two different branches from 寅, 巳 and 午. The appended text
            ' puts the passage's quotation in parentheses.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "午") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬子时生，年月支是寅巳午，此命以弃财留印论，官运亨通(经书说：能够见义忘利，取印舍财就是这个意思)。"
            ' 子 and 酉 may appear in either order.
            If (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "酉") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "子") Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬子时生，年月支是子酉，官运亨通。"
            ' Both branches must be 酉, and 丑 must appear in the scanned column.
            If BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "酉" And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬子时生，年月支都是酉，且行水木运，此命大富大贵。"
            ' Four month pillars are each compared in full for one combined warning.
            If FourPillarsChart.PillarGanZhi(2) = "戊午" Or FourPillarsChart.PillarGanZhi(2) = "辛卯" Or FourPillarsChart.PillarGanZhi(2) = "癸丑" Or FourPillarsChart.PillarGanZhi(2) = "庚午" Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬子时生，生于戊午月、辛卯月、癸丑月、庚午月，此命不吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
            DayPillarReadings.PendingText = "戊戌日癸丑时生，生于夏季，行东方运，富贵。生于辰戌丑未月，富贵操权，风流倜傥。 "
            ' A 巳 or 午 month adds the clause when 卯 appears in the scanned column.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD = BaziChart.TextD & "戊戌日癸丑时生，生于夏季，行东方运，富贵。"
            ' Any of the four 辰, 戌, 丑 and 未 months adds the clause.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "戊戌日癸丑时生，生于辰戌丑未月，富贵操权，风流倜傥。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
            DayPillarReadings.PendingText = "戊戌日甲寅时生，生于辰戌丑未月，且行水木运，官至三品。年月支是丑未，且行金水运，富贵双全。年月支是申子或酉子，皆显贵，且子孙昌荣。年月支是巳午，显贵，但对妻子儿女不利。"
            ' 丑 and 未 may appear in either order, and 戌 must appear in the scanned column.
            If ((BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "未") Or (BaziChart.PillarNames(2) = "未" And BaziChart.PillarNames(4) = "丑")) And (FourPillarsChart.SplitCharacters(2, 2) = "戌" Or FourPillarsChart.SplitCharacters(3, 2) = "戌" Or FourPillarsChart.SplitCharacters(4, 2) = "戌" Or FourPillarsChart.SplitCharacters(5, 2) = "戌") Then BaziChart.TextD = BaziChart.TextD & "戊戌日甲寅时生，年月支是丑未，且行金水运，富贵双全。"
            If (BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未") And (FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑") Then BaziChart.TextD = BaziChart.TextD & "戊戌日甲寅时生，生于辰戌丑未月，且行水木运，官运亨通。"
            ' Four ordered pairs are accepted: 申 and 子, or 酉 and 子, each in either position.
            If (BaziChart.PillarNames(2) = "申" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "申") Or (BaziChart.PillarNames(2) = "酉" And BaziChart.PillarNames(4) = "子") Or (BaziChart.PillarNames(2) = "子" And BaziChart.PillarNames(4) = "酉") Then BaziChart.TextD = BaziChart.TextD & "戊戌日甲寅时生，年月支是申子或酉子，显贵，且子孙昌荣。"
            ' 巳 and 午 may appear in either order.
            If (BaziChart.PillarNames(2) = "巳" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "巳") Then BaziChart.TextD = BaziChart.TextD & "戊戌日甲寅时生，年月支是巳午，显贵，但不利配偶和子女。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
            DayPillarReadings.PendingText = "戊戌日乙卯时生，生于春季，官星健旺。生于夏季，官星、印绶具全，贵显。生于秋季，衣禄一般，生于冬季，贵显。年月支是戌丑，官至三品，生于戌月，且行东方运，孤伶贫寒。"
            ' Each season adds its own clause.
            If BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，生于春季，官星健旺，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，生于夏季，官星、印绶具全，贵显。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，生于秋季，衣禄一般。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，生于冬季，贵显。"
            ' A 戌 month with 卯 in the scanned column adds the clause. The appended wording softens
            ' the passage's 孤伶贫寒.
            If BaziChart.PillarNames(4) = "戌" And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，生于戌月，且行东方运，此命一般。"
            If (BaziChart.PillarNames(2) = "戌" And BaziChart.PillarNames(4) = "丑") Or (BaziChart.PillarNames(2) = "丑" And BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD = BaziChart.TextD & "戊戌日乙卯时生，年月支是戌丑，官运亨通。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
            DayPillarReadings.PendingText = "戊戌日丙辰时生，时日并冲，伤妻害子。此命中有魁罡星，行东北方运，即可手握重权。生于酉月，即有贵人扶助也难有福禄。生于亥卯未月，应以官星、印绶论，显贵。"
            ' Only the scanned column is tested. Any 丑 there adds the clause, whatever the month.
            If FourPillarsChart.SplitCharacters(2, 2) = "丑" Or FourPillarsChart.SplitCharacters(3, 2) = "丑" Or FourPillarsChart.SplitCharacters(4, 2) = "丑" Or FourPillarsChart.SplitCharacters(5, 2) = "丑" Then BaziChart.TextD = BaziChart.TextD & "此命中有魁罡星，行东北方运，即可手握重权。"
            If BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "生于酉月，即使有贵人扶助也难有福禄。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "生于亥卯未月，应以官星、印绶论，显贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
            DayPillarReadings.PendingText = "戊戌日丁巳时生，没有刑冲破害，年月又没遇上财星、官星，不行财官运，显贵。生于寅月，以偏官论，行未申运，显贵。生于子月，能透出甲来，也显贵。生于亥卯未月，虽遇到财星、官星，都吉利。因为归禄格不怕官煞与财星，自身健旺而获得官煞与财星，反而是好事。"
            ' The outer test needs ElementTally23, 22, 24 and 21 to sum to exactly zero. Only then
            ' is the inner counter check reached.
            If StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 = 0 Then
                ' Six TwelveStageCounts entries must also sum to exactly zero. Example: all four
                ' tallies at 0 and one stage count at 1 adds nothing.
                If FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2) + FourPillarsChart.TwelveStageCounts(8) + FourPillarsChart.TwelveStageCounts(12) + FourPillarsChart.TwelveStageCounts(3) + FourPillarsChart.TwelveStageCounts(9) = 0 Then BaziChart.TextD = BaziChart.TextD & "戊戌日丁巳时生，没有刑冲破害，年月又没遇上财星、官星，不行财官运，显贵。"
            End If
            ' A 寅 month adds the clause when either 未 or 申 appears in the scanned column.
            If BaziChart.PillarNames(4) = "寅" And (FourPillarsChart.SplitCharacters(2, 2) = "未" Or FourPillarsChart.SplitCharacters(3, 2) = "未" Or FourPillarsChart.SplitCharacters(4, 2) = "未" Or FourPillarsChart.SplitCharacters(5, 2) = "未" Or FourPillarsChart.SplitCharacters(2, 2) = "申" Or FourPillarsChart.SplitCharacters(3, 2) = "申" Or FourPillarsChart.SplitCharacters(4, 2) = "申" Or FourPillarsChart.SplitCharacters(5, 2) = "申") Then BaziChart.TextD = BaziChart.TextD & "戊戌日丁巳时生，生于寅月，以偏官论，行未申运，显贵。"
            ' A 子 month adds the clause when TenGodCounts(1) is above zero.
            If BaziChart.PillarNames(4) = "子" And FourPillarsChart.TenGodCounts(1) > 0 Then BaziChart.TextD = BaziChart.TextD & "戊戌日丁巳时生，生于子月，能透出甲来，也显贵。"
            ' A 亥, 卯 or 未 month adds the clause.
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "生于亥卯未月，虽遇到财星、官星，吉利。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "戊午" Then
            DayPillarReadings.PendingText = "戊戌日戊午时生，此命大凶。年月支是卯午，且行官运，显贵；年月支有寅，印绶带煞，可化凶为吉。"
            ' 卯 and 午 may appear in either order, and 卯 must appear in the scanned column.
            If ((BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "午") Or (BaziChart.PillarNames(2) = "午" And BaziChart.PillarNames(4) = "卯")) And (FourPillarsChart.SplitCharacters(2, 2) = "卯" Or FourPillarsChart.SplitCharacters(3, 2) = "卯" Or FourPillarsChart.SplitCharacters(4, 2) = "卯" Or FourPillarsChart.SplitCharacters(5, 2) = "卯") Then BaziChart.TextD = BaziChart.TextD & "年月支是卯午，且行官运，显贵。"
            If BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "年月支有寅，印绶带煞，可化凶为吉。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "己未" Then
            DayPillarReadings.PendingText = "戊戌日己未时生，生于春季，官星健旺，显贵。生于夏季，以印绶论，衣禄安稳。生于秋季，衣禄平常。生于冬季，孤伶困苦。生于戌月，以魁罡格论，官至五六品。此命应看年月支是否成格局，比如申子辰会成财局，寅午戌合成印绶局，成格局方以吉命论。"
            ' Each season adds its own clause.
            If BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "寅" Then BaziChart.TextD = BaziChart.TextD & "戊戌日己未时生，生于春季，官星健旺，显贵。"
            If BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Then BaziChart.TextD = BaziChart.TextD & "戊戌日己未时生，生于夏季，以印绶论，衣禄安稳。"
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊戌日己未时生，生于秋季，衣禄平常。"
            If BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊戌日己未时生，生于冬季，孤伶困苦。"
            ' A 戌 month gets its own clause. 辰, 丑 and 未 months get none in this block.
            If BaziChart.PillarNames(4) = "戌" Then BaziChart.TextD = BaziChart.TextD & "戊戌日己未时生，生于戌月，以魁罡格论，官运不错。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "庚申" Then
            DayPillarReadings.PendingText = "戊戌日庚申时生，生于子月，以合禄格论，文章高贵，官至三品。年月支是卯辰，大贵。"
            ' Only a 子 month is tested.
            If BaziChart.PillarNames(4) = "子" Then BaziChart.TextD = BaziChart.TextD & "戊戌日庚申时生，生于子月，以合禄格论，文章高贵，官运亨通。"
            ' 卯 and 辰 may appear in either order.
            If (BaziChart.PillarNames(2) = "卯" And BaziChart.PillarNames(4) = "辰") Or (BaziChart.PillarNames(2) = "辰" And BaziChart.PillarNames(4) = "卯") Then BaziChart.TextD = BaziChart.TextD & "戊戌日庚申时生，年月支是卯辰，大贵。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
            DayPillarReadings.PendingText = "戊戌日辛酉时生，生于辰戌丑未月，贵显。古代认为水土之命败在酉，因此大多没有好结果，有的功名早退，有的子孙不全。考察上述六日，大多是没有当大官的命，可见时柱上遇到伤官是很不吉利的。"
            ' Only the four 辰, 戌, 丑 and 未 months are tested.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "戌" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "未" Then BaziChart.TextD = BaziChart.TextD & "戊戌日辛酉时生，生于辰戌丑未月，贵显。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
            DayPillarReadings.PendingText = "戊戌日壬戌时生，生于秋季，富贵双全。生于夏季，行西方运；生于春季，行北方运；生于冬季，行南方运，皆主显贵。生于辰月或丑月，更为吉利。"
            ' An autumn month needs no luck condition.
            If BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬戌时生，生于秋季，富贵双全。"
            ' Summer, spring and winter each need a different marker in the scanned column: 酉, 子
            ' and 午 respectively.
            If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And (FourPillarsChart.SplitCharacters(2, 2) = "酉" Or FourPillarsChart.SplitCharacters(3, 2) = "酉" Or FourPillarsChart.SplitCharacters(4, 2) = "酉" Or FourPillarsChart.SplitCharacters(5, 2) = "酉") Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬戌时生，生于夏季，行西方运，显贵。"
            If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯") And (FourPillarsChart.SplitCharacters(2, 2) = "子" Or FourPillarsChart.SplitCharacters(3, 2) = "子" Or FourPillarsChart.SplitCharacters(4, 2) = "子" Or FourPillarsChart.SplitCharacters(5, 2) = "子") Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬戌时生，生于春季，行北方运。"
            If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬戌时生，生于冬季，行南方运，显贵。"
            ' 辰 and 丑 months get a separate clause. 未 and 戌 months get none in this block.
            If BaziChart.PillarNames(4) = "辰" Or BaziChart.PillarNames(4) = "丑" Then BaziChart.TextD = BaziChart.TextD & "戊戌日壬戌时生，生于辰月或丑月，吉利。"
        End If

        If FourPillarsChart.PillarGanZhi(3) = "戊戌" And FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
            DayPillarReadings.PendingText = "戊戌日癸亥时生，年月支是寅卯午巳丑戌，天干透出乙庚丁字，清高而有权势，此命最好行火土运。"
            ' Year and month must be two different branches from the six listed. At least one of
            ' TenGodCounts(2), (4) and (7) must also be nonzero.
            If (BaziChart.PillarNames(2) = "寅" Or BaziChart.PillarNames(2) = "卯" Or BaziChart.PillarNames(2) = "午" Or BaziChart.PillarNames(2) = "巳" Or BaziChart.PillarNames(2) = "丑" Or BaziChart.PillarNames(2) = "戌") And (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "丑" Or BaziChart.PillarNames(4) = "戌") And BaziChart.PillarNames(2) <> BaziChart.PillarNames(4) And (FourPillarsChart.TenGodCounts(2) <> 0 Or FourPillarsChart.TenGodCounts(4) <> 0 Or FourPillarsChart.TenGodCounts(7) <> 0) Then BaziChart.TextD = BaziChart.TextD & "戊戌日癸亥时生，年月支是寅卯午巳丑戌，天干透出乙庚丁字，清高而有权势。"
        End If

    End Sub

End Module
