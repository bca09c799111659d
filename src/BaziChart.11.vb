' Builds a Chinese text report by running a fixed sequence of chart tests and appending a fixed
' verse to CaptionText for each test that passes, then returns that text. BuildReport only reads
' its inputs: the row-and-column flag tables and TenGodInStems/TenGodInBranches on
' FourPillarsChart, PillarNames, PillarGanZhi, Gender2, the SlotFlags and element tallies on
' StemBranchRules, the combine and clash flags on PillarRelations, and answers from StarRules,
' LifeStageCalculator and BaZiPatternDeterminer. All of these must already describe the current
' chart when it is called. CaptionText is reset at the start, and verses appear in the order the
' tests are written. If no test passes, a placeholder is appended instead.
Partial Module BaziChart
    '盲师诀
    Public Function BuildReport() As String
        ' Assigning rather than appending clears any report left by an earlier call. The heading
        ' is eight characters plus the two-character vbNewLine, ten in all, and the length test at
        ' the end depends on that figure.
        CaptionText = "盲师诀宫星定位：" & vbNewLine

        '【按年定位】
        '按年确定十大主星定命格 
        If FourPillarsChart.StemTenGodFlags(0, 5) Then CaptionText = CaptionText & "年上正财祖业强。"

        ' Every test in this group repeats the year-stem flag, so each of the ten year-branch
        ' columns can add at most one second verse. Several columns can be true together, so more
        ' than one verse may follow. The heading verse appended just above has no vbNewLine, so
        ' the first verse here continues on its line.
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 5) Then CaptionText = CaptionText & "年下正财借祖光。" & vbNewLine
        ' Row 0 is used in both tables, so these tests compare the stem and branch of one pillar
        ' only.
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 6) Then CaptionText = CaptionText & "支为偏财支出大，色情之灾需要防。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 1) Then CaptionText = CaptionText & "支为正官多高尚，祖上能把权来当。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 2) Then CaptionText = CaptionText & "年支若要逢七杀，祖上刚强有名望。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 7) Then CaptionText = CaptionText & "年支若要逢正印，妻子对母不贤良。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 8) Then CaptionText = CaptionText & "支为偏印不太好，先富后贫祖飘荡。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 4) Then CaptionText = CaptionText & "年支若要逢食神，衣食丰足妻子帮。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 3) Then CaptionText = CaptionText & "年支若要逢伤官，虽然富贵也不长。" & vbNewLine
        ' Together, the tests in this group cover branch columns 1 through 10, one verse per
        ' column.
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 10) Then CaptionText = CaptionText & "年支若要逢劫财，祖上家产借不上长。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 5) And FourPillarsChart.BranchTenGodFlags(0, 9) Then CaptionText = CaptionText & "年支若要逢比肩，财禄广进弟兄帮。" & vbNewLine

        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 5) Then CaptionText = CaptionText & "月上正财不一般，日柱建旺有财源。"

        ' This follows the same pattern on row 1 of both tables. The month heading above also ends
        ' without a line break, so this text joins it.
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 5) Then CaptionText = CaptionText & "支为正财逢生旺，一生富贵在命间。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 6) Then CaptionText = CaptionText & "支为偏财能巧得，买卖手艺能挣钱。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 1) Then CaptionText = CaptionText & "月支若逢正官格，财官相生能掌权。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 2) Then CaptionText = CaptionText & "若要地支逢七杀，身弱贫困命中安。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 7) Then CaptionText = CaptionText & "月支若要逢正印，先财后印好命看。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 4) Then CaptionText = CaptionText & "月支若要逢食神，能成富翁不费难。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 3) Then CaptionText = CaptionText & "月支若要逢伤官，聪明伶俐会攒钱。" & vbNewLine
        ' Each verse is written per pillar and is not derived from the column number, so the same
        ' column can carry different wording in the year and month blocks.
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 10) Then CaptionText = CaptionText & "正财建禄最为好，全靠父母来周全。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 5) And FourPillarsChart.BranchTenGodFlags(1, 9) Then CaptionText = CaptionText & "月支若要逢比肩，兄弟姐妹争家产。" & vbNewLine

        '【按日支定位】
        If FourPillarsChart.BranchTenGodFlags(2, 5) And Gender2 = "男" Then CaptionText = CaptionText & "日支正财得妻财，美貌贤妻能带来，发财至富得内助，夫唱妻随多恩爱。" & vbNewLine
        ' The day section reads row 2 of the branch table and has no stem test. Gender2 is
        ' compared with the exact strings 男 and 女, so any other value skips both gender verses
        ' while the void test below still runs.
        If FourPillarsChart.BranchTenGodFlags(2, 5) And Gender2 = "女" Then CaptionText = CaptionText & "女人若把正财见，丈夫对你最关怀。" & vbNewLine
        ' This test does not depend on gender. IsVoidBranch receives PillarGanZhi(1) and the
        ' branch in PillarNames(6), so a 女 chart with the flag can get both this verse and the one
        ' above.
        If FourPillarsChart.BranchTenGodFlags(2, 5) And StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), PillarNames(6)) Then CaptionText = CaptionText & "正财逢空不太好，中年夫妻防分开。" & vbNewLine

        '【按时定位】
        If FourPillarsChart.StemTenGodFlags(2, 5) Then CaptionText = CaptionText & "时上正财运气通，子女富贵财禄逢。"

        ' In the 时 section, stem row 2 pairs with branch row 3. The bracketed part is an Or over
        ' TenGodInStems(1), TenGodInStems(7), TenGodInBranches(7) and TenGodInBranches(1), so any
        ' single one is enough. For example, a chart with only TenGodInBranches(7) set still
        ' qualifies.
        If FourPillarsChart.StemTenGodFlags(2, 5) And FourPillarsChart.BranchTenGodFlags(3, 5) And (FourPillarsChart.TenGodInStems(1) Or (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInBranches(7)) Or (FourPillarsChart.TenGodInStems(7) Or FourPillarsChart.TenGodInStems(1) Or FourPillarsChart.TenGodInBranches(1))) Then CaptionText = CaptionText & "时支正财逢官印，后代发达有功名。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 5) And FourPillarsChart.BranchTenGodFlags(3, 3) Then CaptionText = CaptionText & "若要时支逢伤官，克子有灾不留情。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 5) And FourPillarsChart.BranchTenGodFlags(3, 10) Then CaptionText = CaptionText & "时支若要劫财现，子女是个劫财星。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 5) And FourPillarsChart.BranchTenGodFlags(3, 9) Then CaptionText = CaptionText & "时支若要逢比肩，子多女少把财争。" & vbNewLine
        ' GetLifeStage must return exactly the single character 长. The 死/绝 test further down uses
        ' GetLifeStage2 instead. Both take PillarNames(5) and PillarNames(8).
        If FourPillarsChart.StemTenGodFlags(2, 5) And LifeStageCalculator.GetLifeStage(PillarNames(5), PillarNames(8)) = "长" Then CaptionText = CaptionText & "时支若要逢长生，儿孙满眼寿如松。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 5) And StarRules.IsProsperityBranch(PillarNames(5), PillarNames(8)) Then CaptionText = CaptionText & "时支若要逢归禄，子女孝顺衣食丰。" & vbNewLine
        ' IsYangBlade gets the same PillarNames(5) and PillarNames(8) pair as the life-stage and
        ' prosperity tests in this block.
        If FourPillarsChart.StemTenGodFlags(2, 5) And StarRules.IsYangBlade(PillarNames(5), PillarNames(8)) Then CaptionText = CaptionText & "时支羊刃不太好，子不残疾也多病。" & vbNewLine
        ' This adds the 女 condition to the test above. A female chart with the blade gets both
        ' verses, and a male chart gets only the first.
        If FourPillarsChart.StemTenGodFlags(2, 5) And StarRules.IsYangBlade(PillarNames(5), PillarNames(8)) And Gender2 = "女" Then CaptionText = CaptionText & "女命克夫又伤子，男命克妇姻缘变。" & vbNewLine
        ' GetLifeStage2 is called twice with identical arguments, and either result, 死 or 绝,
        ' appends the verse.
        If FourPillarsChart.StemTenGodFlags(2, 5) And (LifeStageCalculator.GetLifeStage2(PillarNames(5), PillarNames(8)) = "死" Or LifeStageCalculator.GetLifeStage2(PillarNames(5), PillarNames(8)) = "绝") Then CaptionText = CaptionText & "时支若逢死绝地，晚年孤苦又伶仃。" & vbNewLine
        ' The branch in PillarNames(8) is tested for void against both PillarGanZhi(3) and
        ' PillarGanZhi(1). A match on either, or both, appends the verse once.
        If FourPillarsChart.StemTenGodFlags(2, 5) And (StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(3), PillarNames(8)) Or StarRules.IsVoidBranch(FourPillarsChart.PillarGanZhi(1), PillarNames(8))) Then CaptionText = CaptionText & "时支若要逢空亡，一生做事本无成。" & vbNewLine

        '== 偏财 ==
        '【按年定位】
        '按年确定十大主星定命格
        If FourPillarsChart.StemTenGodFlags(0, 6) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then CaptionText = CaptionText & "年上偏财命中安，日弱克父定不偏。日弱运行比劫运，父死异乡有牵连。" & vbNewLine
        ' The strength verses in this method always use SlotFlags 0 to 2 with text about a strong
        ' day master and SlotFlags 3 to 4 with text about a weak one. The verse before this takes
        ' the second group and this one takes the first, so a chart with flags from both groups
        ' gets both.
        If FourPillarsChart.StemTenGodFlags(0, 6) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "年上偏财命中安，日主建旺财务好，父东子西把家搬。" & vbNewLine
        ' From here on, the year-branch columns are paired with stem column 6, one verse for each
        ' column tested.
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 5) Then CaptionText = CaptionText & "年支若逢占正财，祖上必然有家产。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 1) Then CaptionText = CaptionText & "年支若要逢正官，祖上有权好命看。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 2) Then CaptionText = CaptionText & "年支若要逢偏官，父母恐怕难保全。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 7) Then CaptionText = CaptionText & "年支若要逢正印，一代一代胜从前。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 8) Then CaptionText = CaptionText & "年支若要逢偏印，以小失大不堪言。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 4) Then CaptionText = CaptionText & "年支若要逢食神，祖上富贵命里添。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 3) Then CaptionText = CaptionText & "年支若要逢伤官，祖上受损身体残。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 10) Then CaptionText = CaptionText & "年支若要逢劫财，祖上兴旺没几天。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 6) And FourPillarsChart.BranchTenGodFlags(0, 9) Then CaptionText = CaptionText & "年支若要逢比肩，兄弟多了分财源。" & vbNewLine

        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 6) Then CaptionText = CaptionText & "月上偏财众人财，意外之财命带来。"

        ' The month heading for this group also has no line break, so this verse is appended to
        ' the same line.
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 5) Then CaptionText = CaptionText & "地支若要正财见，少年富贵本有财。" & vbNewLine
        ' In this month block, this is the only branch test that also requires Gender2 to equal 男.
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 6) And Gender2 = "男" Then CaptionText = CaptionText & "月支偏财逢身旺，妻妾情人有一排。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 1) Then CaptionText = CaptionText & "月支再把正官现，升官发财命里该。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 2) Then CaptionText = CaptionText & "月支再把偏官现，遇事不顺小人来。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 7) Then CaptionText = CaptionText & "月支若要逢正印，一生保证有依赖。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 8) Then CaptionText = CaptionText & "月支若要逢偏印，总想离家去求财。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 4) Then CaptionText = CaptionText & "月支再把食神现，父母攒下田和宅。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 3) Then CaptionText = CaptionText & "月支再把伤官现，破腹手足有大灾。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 10) Then CaptionText = CaptionText & "月支再把劫财见，婚姻恐怕人破坏。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 6) And FourPillarsChart.BranchTenGodFlags(1, 9) Then CaptionText = CaptionText & "月支若要占比肩，独立致富运难开。" & vbNewLine

        '【按日支定位】
        If FourPillarsChart.BranchTenGodFlags(2, 6) Then CaptionText = CaptionText & "日带偏财运不周，夫妻难以到白头。男人性乱酒色好，女人好把情人勾。" & vbNewLine

        ' Every test here must pass. The chart must be 女, with none of the six PillarRelations
        ' combine or clash flags linking branch 6 to branches 2, 4 or 8, no six-combination of
        ' PillarNames(6) with 2, 4 or 8, and no three-harmony or directional triad of 6 with 4 and
        ' with 2 or 8. VB's And does not short-circuit, so every call still runs after an earlier
        ' test fails.
        If FourPillarsChart.BranchTenGodFlags(2, 6) And Gender2 = "女" And PillarRelations.Branch2And6Combined = False And PillarRelations.Branch4And6Combined = False And
            PillarRelations.Branch6And8Combined = False And PillarRelations.Branch6And8Clashed = False And PillarRelations.Branch4And6Clashed = False And PillarRelations.Branch2And6Clashed = False And
            LifeStageCalculator.IsBranchSixCombination(PillarNames(2), PillarNames(6)) = False And LifeStageCalculator.IsBranchSixCombination(PillarNames(4), PillarNames(6)) = False And LifeStageCalculator.IsBranchSixCombination(PillarNames(6), PillarNames(8)) = False And
            LifeStageCalculator.IsThreeHarmony(PillarNames(2), PillarNames(4), PillarNames(6)) = False And LifeStageCalculator.IsThreeHarmony(PillarNames(8), PillarNames(4), PillarNames(6)) = False And
            LifeStageCalculator.IsDirectionalTriad(PillarNames(2), PillarNames(4), PillarNames(6)) = False And LifeStageCalculator.IsDirectionalTriad(PillarNames(8), PillarNames(4), PillarNames(6)) = False Then CaptionText = CaptionText & "不逢冲来刑合破，女人纯真又淳厚。" & vbNewLine
        ' Both StarRules tests must hold: IsNoblemanBranch on PillarNames(5) with 6, and
        ' IsGeneralStar on PillarNames(2) with 6.
        If FourPillarsChart.BranchTenGodFlags(2, 6) And StarRules.IsNoblemanBranch(PillarNames(5), PillarNames(6)) And StarRules.IsGeneralStar(PillarNames(2), PillarNames(6)) Then CaptionText = CaptionText & "偏财将星天乙贵，生来就是名门后(日坐偏财)。" & vbNewLine
        ' Any one of the six PillarRelations flags that the verse above requires to be False is
        ' enough here. The six-combination, three-harmony and triad calls are not consulted, so
        ' those relations alone block the verse above without adding this one.
        If FourPillarsChart.BranchTenGodFlags(2, 6) And (PillarRelations.Branch2And6Combined Or PillarRelations.Branch4And6Combined Or PillarRelations.Branch6And8Combined Or PillarRelations.Branch2And6Clashed Or PillarRelations.Branch4And6Clashed Or PillarRelations.Branch6And8Clashed) Then CaptionText = CaptionText & "偏财若要逢刑冲，恐怕夫妻没长寿(日坐偏财)。" & vbNewLine
        ' These three tests append independently of one another. A day-branch flag with
        ' TenGodInStems(1), (4) and (3) all set yields three verses in this order.
        If FourPillarsChart.BranchTenGodFlags(2, 6) And FourPillarsChart.TenGodInStems(1) Then CaptionText = CaptionText & "偏财若要逢正官，财旺官旺事无忧(日坐偏财)。" & vbNewLine
        If FourPillarsChart.BranchTenGodFlags(2, 6) And FourPillarsChart.TenGodInStems(4) Then CaptionText = CaptionText & "偏财若要逢食神，晚年财源最丰厚(日坐偏财)。" & vbNewLine
        If FourPillarsChart.BranchTenGodFlags(2, 6) And FourPillarsChart.TenGodInStems(3) Then CaptionText = CaptionText & "偏财若要逢伤官，夫妻半路闹分手(日坐偏财)。" & vbNewLine

        '【按时定位】
        If FourPillarsChart.StemTenGodFlags(2, 6) And Not FourPillarsChart.TenGodInStems(9) And Not FourPillarsChart.TenGodInStems(10) Then CaptionText = CaptionText & "时上偏财一位逢，不逢冲破发利名。败财劫运还无忌，富贵财禄必享通。" & vbNewLine
        ' The opening verse of this block requires both TenGodInStems(9) and (10) to be False. Not
        ' binds tighter than And, so each negation applies only to its own call. The branch tests
        ' from here on do not depend on that verse.
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 1) Then CaptionText = CaptionText & "时支再把正官现，半凶半吉也享通。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 4) Then CaptionText = CaptionText & "时支再把食神现，晚年子女成富翁。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 6) Then CaptionText = CaptionText & "时支若要逢偏财，经营买卖样样来。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 3) Then CaptionText = CaptionText & "时支若要逢伤官，克子多把姑娘生。" & vbNewLine
        ' This verse alone carries both the male and the female wording, so it needs no Gender2
        ' test.
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 10) Then CaptionText = CaptionText & "时支逢劫更不好，男女婚姻有变更。男为妻家防丧命，女人丈夫死得凶。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 6) And FourPillarsChart.BranchTenGodFlags(3, 9) Then CaptionText = CaptionText & "时支若要比肩现，日禄归时定享通。" & vbNewLine

        '== 正官 ==
        '【按年定位】
        '按年确定十大主星定命格
        If FourPillarsChart.StemTenGodFlags(0, 1) Then CaptionText = CaptionText & "年上正官要占先，祖上有过功名权。少年之时福气大，全靠父母爱周全。"

        ' Like the 正官 heading above it, this verse ends without vbNewLine, so both run into the
        ' first branch verse that follows. It uses the strong SlotFlags group.
        If FourPillarsChart.StemTenGodFlags(0, 1) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "年上偏财命中安，日主建旺财务好，父东子西把家搬。"
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 5) Then CaptionText = CaptionText & "年支若要正财现，富贵荣华在少年。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 6) Then CaptionText = CaptionText & "年支若要逢偏财，财官相后前程宽。" & vbNewLine
        ' Here the stem and branch of row 0 share the same column, column 1.
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 1) Then CaptionText = CaptionText & "支为正官不太好，官欺民害合中安。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 2) Then CaptionText = CaptionText & "年支若要逢七杀，恐怕少运有灾难。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 7) Then CaptionText = CaptionText & "年支若要逢正印，官印相生好命看。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 8) Then CaptionText = CaptionText & "年支若要逢偏印，自力更生创家园。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 4) Then CaptionText = CaptionText & "年支若要逢食神，祖业兴旺本有钱。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And FourPillarsChart.BranchTenGodFlags(0, 3) Then CaptionText = CaptionText & "年支若要逢伤官，恐怕父母难保全。" & vbNewLine
        ' The blade and prosperity tests in this block pass PillarNames(5) with PillarNames(2).
        ' The 时 blocks pass PillarNames(8) in the second position.
        If FourPillarsChart.StemTenGodFlags(0, 1) And StarRules.IsYangBlade(PillarNames(5), PillarNames(2)) Then CaptionText = CaptionText & "年支若要逢羊刃，好事难成不好办。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 1) And StarRules.IsProsperityBranch(PillarNames(5), PillarNames(2)) Then CaptionText = CaptionText & "年支若要逢建禄，祖上一代本有权。" & vbNewLine

        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 1) Then CaptionText = CaptionText & "正气官星在月中，为人慷慨又聪明。生来财高见识广，处事总有威望名。"

        ' The 正官 month heading also has no line break, so this verse follows it on the same line.
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 5) Then CaptionText = CaptionText & "支为正财官星旺，财官相生显赫名。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 6) Then CaptionText = CaptionText & "正官若要逢偏财，手艺买卖会经营。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 1) Then CaptionText = CaptionText & "月支若把正官现，一生事业难成功。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 8) Then CaptionText = CaptionText & "月支若要逢偏印，多学少成好逞能。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 4) Then CaptionText = CaptionText & "月支若把食神现，当官不久去埋名。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 1) And FourPillarsChart.BranchTenGodFlags(1, 9) Then CaptionText = CaptionText & "月支若要逢比肩，创业自力去更生。" & vbNewLine

        '【按日支定位】
        If FourPillarsChart.BranchTenGodFlags(2, 1) Then CaptionText = CaptionText & "日主正官性聪明，古称天上文曲星，一举成名框天下，世上能有几人丁。" & vbNewLine
        ' Unlike the stem headings, the day-branch heading for column 1 ends with vbNewLine. The
        ' tests that follow add separate lines beneath it.
        If FourPillarsChart.BranchTenGodFlags(2, 1) And FourPillarsChart.TenGodInStems(5) Then CaptionText = CaptionText & "正官若要逢正财，此人必然有权柄，一生荣华能富贵，威名远震人尊敬。(日坐正官)" & vbNewLine
        If FourPillarsChart.BranchTenGodFlags(2, 1) And FourPillarsChart.TenGodInStems(3) Then CaptionText = CaptionText & "正官若要逢伤官，运行伤官有灾星。(日坐正官)" & vbNewLine
        If FourPillarsChart.BranchTenGodFlags(2, 1) And FourPillarsChart.TenGodInStems(4) Then CaptionText = CaptionText & "正官若要逢食神，衣食丰足命里逢。(日坐正官)" & vbNewLine
        ' IsNoblemanBranch takes the same PillarNames(5) and PillarNames(6) pair here as in the 偏财
        ' day block.
        If FourPillarsChart.BranchTenGodFlags(2, 1) And StarRules.IsNoblemanBranch(PillarNames(5), PillarNames(6)) Then CaptionText = CaptionText & "正官若逢天乙贵，众有钦佩有高名。(日坐正官)" & vbNewLine
        ' Any one of the three virtue tests is enough. Heavenly virtue is checked against both the
        ' day stem and the day branch, while monthly virtue is checked against the day stem only.
        If FourPillarsChart.BranchTenGodFlags(2, 1) And (StarRules.IsHeavenlyVirtue(PillarNames(4), PillarNames(5)) Or StarRules.IsMonthlyVirtue(PillarNames(4), PillarNames(5)) Or StarRules.IsHeavenlyVirtue(PillarNames(4), PillarNames(6))) Then CaptionText = CaptionText & "天月二德同一柱，一生不会受官刑。(日坐正官)" & vbNewLine

        ' Any one of SlotFlags 0, 1 or 2 is enough for this verse, with no weight test.
        If FourPillarsChart.BranchTenGodFlags(2, 1) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "日坐正官逢旺地，学而不倦有才能。" & vbNewLine
        ' A weak-group flag alone is not enough; PillarWeights(3) must also be above 26. At
        ' exactly 26 this verse is skipped, so a chart with only flags 3 or 4 set and that weight
        ' gets neither strength verse.
        If FourPillarsChart.BranchTenGodFlags(2, 1) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) And BaZiPatternDeterminer.PillarWeights(3) > 26 Then CaptionText = CaptionText & "日弱官旺胆子小，一生读书难成功。" & vbNewLine

        '【按时定位】
        If FourPillarsChart.StemTenGodFlags(2, 1) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "时上正官运气高，身旺子女必然好。" & vbNewLine
        ' These two verses split on the same two SlotFlags groups as the day-branch pair above,
        ' but the weak one has no PillarWeights test.
        If FourPillarsChart.StemTenGodFlags(2, 1) And (StemBranchRules.SlotFlags(3) Or StemBranchRules.SlotFlags(4)) Then CaptionText = CaptionText & "身弱逢官为大忌，纵然有子不贤孝。" & vbNewLine
        ' ElementTally23 plus ElementTally22 must equal exactly 1. For example, 1 and 0 passes,
        ' while 1 and 1, or 0 and 0, do not.
        If FourPillarsChart.StemTenGodFlags(2, 1) And StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 = 1 Then CaptionText = CaptionText & "时逢正官一位贵，逢凶化吉死中逃。" & vbNewLine
        ' Each hour-branch column from here on appends its own verse, so several can appear after
        ' the strength verse.
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 5) Then CaptionText = CaptionText & "时干正官逢正财，晚年财生乐逍遥。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 6) Then CaptionText = CaptionText & "时支若要逢偏财，晚年经营利不薄。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 2) Then CaptionText = CaptionText & "正官若要逢七杀，养的子女也难肖。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 7) Then CaptionText = CaptionText & "时支若要逢正印，晚年子女最贤孝。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 8) Then CaptionText = CaptionText & "时支若要逢偏印，中年克子把命消。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 4) Then CaptionText = CaptionText & "时支若要逢食神，身弱不好身旺好。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 3) Then CaptionText = CaptionText & "时支若要逢伤官，恐怕女多儿子少。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(2, 1) And FourPillarsChart.BranchTenGodFlags(3, 9) Then CaptionText = CaptionText & "时干正官逢比肩，必为高官奉禄高。" & vbNewLine
        ' This blade test uses PillarNames(8), the same pair as the blade tests in the 正财 hour
        ' block.
        If FourPillarsChart.StemTenGodFlags(2, 1) And StarRules.IsYangBlade(PillarNames(5), PillarNames(8)) Then CaptionText = CaptionText & "时支若要逢羊刃，子女顽固好坐牢。" & vbNewLine

        '== 七杀 ==
        '【按年定位】
        '按年确定十大主星定命格
        If FourPillarsChart.StemTenGodFlags(0, 2) And StarRules.YangBladeScore > 0 Then CaptionText = CaptionText & "羊刃会杀方为好，祖上必把官来当。" & vbNewLine
        ' The blade verse just above needs YangBladeScore greater than zero; zero or a negative
        ' score skips it. This test takes the strong SlotFlags group, and both verses can appear
        ' together.
        If FourPillarsChart.StemTenGodFlags(0, 2) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "年上七杀逢生旺，祖上威武又刚强。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 4) Then CaptionText = CaptionText & "年支若要逢食神，家财大业借祖光。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 7) Then CaptionText = CaptionText & "年支若要逢正印，父母有权在命上。" & vbNewLine
        ' Branch column 5 or 6 gives the same verse, and it is appended only once even when both
        ' are set.
        If FourPillarsChart.StemTenGodFlags(0, 2) And (FourPillarsChart.BranchTenGodFlags(0, 5) Or FourPillarsChart.BranchTenGodFlags(0, 6)) Then CaptionText = CaptionText & "年支若要逢财星，运生财地福禄长。" & vbNewLine
        ' IsYangBlade is called with PillarNames(5) and PillarNames(2), matching the 正官 year
        ' block.
        If FourPillarsChart.StemTenGodFlags(0, 2) And StarRules.IsYangBlade(PillarNames(5), PillarNames(2)) Then CaptionText = CaptionText & "年支若要逢羊刃，祖上要基不算强。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 9) Then CaptionText = CaptionText & "年支若要逢比肩，身弱伤身有外伤。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 1) Then CaptionText = CaptionText & "年支若要逢正官，祖上必然把兵当。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 8) Then CaptionText = CaptionText & "年支若要逢偏印，少年父母命夭亡。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(0, 2) And FourPillarsChart.BranchTenGodFlags(0, 2) Then CaptionText = CaptionText & "年支若要逢七杀，一生身体不算弱。" & vbNewLine

        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(7) Then CaptionText = CaptionText & "月上七杀小人多，要逢正印倒不错。杀印相生功名显，文武全财好命看。" & vbNewLine
        ' The month 七杀 tests pair stem row 1, column 2 with TenGodInStems, not with the
        ' month-branch row used in the earlier month blocks.
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(8) Then CaptionText = CaptionText & "七杀偏印不算好，此人一生必清高。" & vbNewLine
        ' Both ElementTally22 and ElementTally29 must be exactly 1. A value of 0 or 2 in either
        ' skips the verse.
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(4) And StemBranchRules.ElementTally22 = 1 And StemBranchRules.ElementTally29 = 1 Then CaptionText = CaptionText & "七杀食神为有制，一杀一制好命看。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(1) Then CaptionText = CaptionText & "月干七杀逢正官，官杀混杂祸百端。" & vbNewLine
        ' Besides TenGodInStems(3), this needs one of the strong SlotFlags.
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(3) And (StemBranchRules.SlotFlags(0) Or StemBranchRules.SlotFlags(1) Or StemBranchRules.SlotFlags(2)) Then CaptionText = CaptionText & "七杀伤官日主旺，制杀变官本有权。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 2) And FourPillarsChart.TenGodInStems(5) Then CaptionText = CaptionText & "月干七杀逢正财，杀见逢财不可当看。" & vbNewLine
        ' This is the same YangBladeScore > 0 test as in the year block. A chart with stem column
        ' 2 set in rows 0 and 1 and a positive score gets both blade verses.
        If FourPillarsChart.StemTenGodFlags(1, 2) And StarRules.YangBladeScore > 0 Then CaptionText = CaptionText & "月干七杀逢羊刃，羊刃七杀掌兵权。" & vbNewLine

        '==  伤官  ==
        '【按月位定位】
        '用日干与月干，判断六亲关系
        '从月位，看伤官喜忌
        If FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.TenGodInStems(9) Then CaptionText = CaptionText & "月伤比肩命不吉，自招家庭不和气。六亲手足不合睦，婚后生别和死离。兄弟姐妹不借力，自力更生靠独立。" & vbNewLine
        ' Only a 男 chart gets this verse. With 女, day-branch column 10 adds nothing at this point.
        If FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(2, 10) And Gender2 = "男" Then CaptionText = CaptionText & "月伤日劫最难当，娶妻以财为对象。为人生来多横霸，身心劳苦在命上，合作事业不长久，好为亲朋把财伤。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(2, 4) Then CaptionText = CaptionText & "月伤日食身体虚，父说东来子说西，长辈意见不一样，为人处事有冲击。长辈影响极为大，受之影响获利益。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(2, 3) Then CaptionText = CaptionText & "月伤日伤主大凶，一生不残寿难终。即使富贵不长久，兄弟之间各西东，夫妻不能同长久，时占伤官克子凶。" & vbNewLine
        ' This verse and the next share the same condition and split only on Gender2; only their
        ' last sentence differs. Either day-branch column 6 or TenGodInStems(6) satisfies the
        ' bracket.
        If FourPillarsChart.StemTenGodFlags(1, 3) And (FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.TenGodInStems(6)) And Gender2 = "男" Then CaptionText = CaptionText & "月伤偏财会理财，飞黄腾达能发财，此命心高神又爽，不能安定去求财。男人慎戒色情灾。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 3) And (FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.TenGodInStems(6)) And Gender2 = "女" Then CaptionText = CaptionText & "月伤偏财会理财，飞黄腾达能发财，此命心高神又爽，不能安定去求财。女命半路克夫主。" & vbNewLine
        ' Only 男 is tested for this combination.
        If FourPillarsChart.StemTenGodFlags(1, 3) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.TenGodInStems(5)) And Gender2 = "男" Then CaptionText = CaptionText & "月伤正财得妻财，全靠自己来周全。三兄四弟不借力，克母命中自带来。印要当旺倒可解，要带官来足妙哉。" & vbNewLine
        ' No gender test here. Day-branch column 2 or TenGodInStems(2) is enough.
        If FourPillarsChart.StemTenGodFlags(1, 3) And (FourPillarsChart.BranchTenGodFlags(2, 2) Or FourPillarsChart.TenGodInStems(2)) Then CaptionText = CaptionText & "月伤偏官最可仇，夫妻离虽难到头，此命一生多辛苦，时运不佳遭牢囚。凶险之事时常有，救人无功反成仇。" & vbNewLine

        '==  偏印  ==
        '偏印比肩
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(9) Then CaptionText = CaptionText & "偏印比肩命不合，一生经常遇波折，副业买卖不能做，营利少来损失多。夫妻常常不合睦，恐怕一生打着过。" & vbNewLine
        ' These pair tests need two TenGodInStems columns and no pillar position. They run whether
        ' or not any earlier verse matched.
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(10) Then CaptionText = CaptionText & "偏印劫财有大灾，谋事未成小人来。合伙买卖不能做，独立经营命带来，男婚女嫁都不顺，车前马后有险灾。" & vbNewLine
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(4) Then CaptionText = CaptionText & "偏印食神运不通，事业有始不能终，英雄没有用武地，进退失居破家凶。生来与子无缘份，交通事故好发生。" & vbNewLine
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(3) Then CaptionText = CaptionText & "偏印伤官没有财，经营买卖不称怀。家中不断生灾害，破家离散名分开，男人刑妻又克子，女人克夫有大灾。" & vbNewLine
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(2) Then CaptionText = CaptionText & "偏印偏官不再好，开支多来收入少，生来就把小人带，凡事无功往徒劳。多学少成好抗上，伤身事故有几遭。" & vbNewLine
        ' A chart with TenGodInStems(8) and several of the other columns set collects one verse
        ' for each pair, in this order.
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(6) Then CaptionText = CaptionText & "偏印偏财发他乡，平生独立定家帮，买卖经营为大吉，有点浮夸在世上。男人难得妻妾利，恐怕夫妻不久长。" & vbNewLine

        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 3) And FourPillarsChart.BranchTenGodFlags(2, 1) Then CaptionText = CaptionText & "月伤日官最为凶，夫妻分别各西东。为人生来嘴就冷，恶言恶语骂人能，万事运滞难随意，官星有始不到终。多因长辈遭失败，连累自己有灾星。" & vbNewLine
        ' As with the other month tests, either day-branch column 7 or TenGodInStems(7) satisfies
        ' the bracket.
        If FourPillarsChart.StemTenGodFlags(1, 3) And (FourPillarsChart.BranchTenGodFlags(2, 7) Or FourPillarsChart.TenGodInStems(7)) Then CaptionText = CaptionText & "月伤正印最为吉，一生长寿有福气。遇来多得人来助，妻贤子孝在命里，印制伤官官星旺，官旺财旺福禄余。" & vbNewLine
        '【按月位定位】
        '正印
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 7) Or FourPillarsChart.TenGodInStems(7)) Then CaptionText = CaptionText & "月食正印最实诚，万事遂意事业通。诸事都有人来助，应在政界有大名。为人心慈又好善，遇事化吉不成凶。" & vbNewLine
        '==  食神  ==
        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 10) Or FourPillarsChart.TenGodInStems(10)) Then CaptionText = CaptionText & "月食劫财命运高，求财望喜任逍遥。破点小财不顶事，失小获大成富豪，近亲财产你巧得，再遇七杀官职高。" & vbNewLine
        ' This block mixes day-branch-only tests, like this one, with tests that also accept
        ' TenGodInStems in the bracket.
        If FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(2, 4) Then CaptionText = CaptionText & "月食日食衣禄丰，不做头卖手艺中，男命生来多伶巧，可惜一生没官星。四柱无生身有病，再遇七杀有官星。" & vbNewLine
        If FourPillarsChart.StemTenGodFlags(1, 4) And FourPillarsChart.BranchTenGodFlags(2, 3) Then CaptionText = CaptionText & "月食日伤命不好，夫妻子女添苦恼。事业中途有障碍，口舌疾病必来到，我说此话你不信，夫妻之间难偕老。" & vbNewLine
        ' The bracket accepts day-branch column 6 or TenGodInStems(6), with no gender split.
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 6) Or FourPillarsChart.TenGodInStems(6)) Then CaptionText = CaptionText & "月食偏财福禄佳，一生一世享荣华，子孝孙贤父母爱，因妻致富来治家。能享人间鸿艳福，中年晚景一差啥。" & vbNewLine
        '== 正财 ==
        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 5) Or FourPillarsChart.TenGodInStems(5)) Then CaptionText = CaptionText & "月食正财命最强，家财全靠借祖光。少年就知勤和俭，当家立业格外强，贵人提拔官星旺，半世不缺衣和粮。" & vbNewLine
        ' Day-branch column 2 or TenGodInStems(2) meets the bracket.
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 2) Or FourPillarsChart.TenGodInStems(2)) Then CaptionText = CaptionText & "月食偏官运气通，一杀一制发利名，制服太过灾立至，诸事做着不顺情。半世劳碌多辛苦，脾气不佳易生凶。" & vbNewLine
        '== 正官 ==
        '【按月位定位】
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 1) Or FourPillarsChart.TenGodInStems(1)) Then CaptionText = CaptionText & "月食正官正气星，安分守己做事情。女人应把贵夫得，夫唱妻随过百冬，中年以后必享福，一生有个好家庭。" & vbNewLine
        ' Day-branch column 8 or TenGodInStems(8) meets the bracket.
        If FourPillarsChart.StemTenGodFlags(1, 4) And (FourPillarsChart.BranchTenGodFlags(2, 8) Or FourPillarsChart.TenGodInStems(8)) Then CaptionText = CaptionText & "月食偏印主大凶，一生多学少成功，疾病口舌连绵起，小人不足事不成。四柱要有偏财制，逢凶化吉得安宁。" & vbNewLine

        ' This needs TenGodInStems(8) and (1) together, with no pillar position involved.
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(1) Then CaptionText = CaptionText & "偏印正官性体孺，内财空虚外不足。英雄没有用武地，满身能耐使不出，夫妻虽好不长久，女命伤心嫁二夫。" & vbNewLine
        ' And binds tighter than Or, so this reads as any two of the three stem rows sharing
        ' column 8. For example, rows 0 and 2 set with row 1 clear passes, but a single row does
        ' not.
        If FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.StemTenGodFlags(1, 8) Or FourPillarsChart.StemTenGodFlags(0, 8) And FourPillarsChart.StemTenGodFlags(2, 8) Or FourPillarsChart.StemTenGodFlags(1, 8) And FourPillarsChart.StemTenGodFlags(2, 8) Then CaptionText = CaptionText & "偏印偏印运不通，奔波劳碌事难成，居位工作不固定，多招盗贼火烧凶。女命克夫又刑子，到处奔波受欺穷。" & vbNewLine
        ' This condition is the same pair as the 正印偏印 test further down, only in reverse order, so
        ' a chart that meets it gets both verses.
        If FourPillarsChart.TenGodInStems(8) And FourPillarsChart.TenGodInStems(7) Then CaptionText = CaptionText & "偏印正印不太强，酒色之灾迷惑上。一生事业多失败，两家之事你都帮，处事为人多慷慨，一生能借妻子光。" & vbNewLine


        '================================================================================
        '正印
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(9) Then CaptionText = CaptionText & "正印比肩最为吉，好为别人去尽力，买卖经营倒不错，事业发达还顺利。虽然一生财源旺，不能过旺有限制。" & vbNewLine
        ' Each 正印 pair tests TenGodInStems(7) with one other column. A chart can collect several
        ' of these verses.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(10) Then CaptionText = CaptionText & "正印劫财诸事业，事业发展又兴隆。此命心慈又好善，损财招灾为亲朋，平生夫妻不借力，异性纠缠不能清。" & vbNewLine
        '== 食神 ==
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(4) Then CaptionText = CaptionText & "正印食神最为吉，一生不能受委屈，事业繁荣要尊敬，要求财气大获益。为人处事得信任，工作发展贵人提。" & vbNewLine
        ' The pair tests append in the written order, regardless of the comment headers placed
        ' between them.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(3) Then CaptionText = CaptionText & "正印伤官主大凶，身败名裂在此中。一生与母无缘份，事业有始不到终，夫妻之间总不时，口角之争常发生。" & vbNewLine
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(6) Then CaptionText = CaptionText & "正印偏财实可观，事业发展胜从前，要做官星有人助，要做买卖多赚钱。夫妻白头能偕老，一生不把灾病添。" & vbNewLine
        '== 正财 ==
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(5) Then CaptionText = CaptionText & "正印正财本不良，有些好事赶不上。母与妻子不合睦，疾病劳苦缺钱粮，若要克妻不克母，常因病人忧心肠。" & vbNewLine
        '== 正官 ==
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(2) Then CaptionText = CaptionText & "正印偏官不一般，为人正直又慈善，工作幸运能发展，一生能得外财源。能谦能让妻内助，女人助于旺夫男。" & vbNewLine
        ' TenGodInStems(7) is paired here with (1), and with (2) in the test just before.
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(1) Then CaptionText = CaptionText & "正印正官最实诚，或获意外得功名。交友广泛心良善，忍辱负重能成功，夫唱妻随偕百姓，能获上司来器重。" & vbNewLine
        If FourPillarsChart.TenGodInStems(7) And FourPillarsChart.TenGodInStems(8) Then CaptionText = CaptionText & "正印偏印命不强，犹豫不决在命上，此人事业多失败，多愁善感在命上。一生与子无缘份，总然少儿多姑娘。" & vbNewLine
        ' The operators are grouped the same way as in the column 8 test above: any two of stem
        ' rows 0, 1 and 2 carrying column 7.
        If FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(1, 7) Or FourPillarsChart.StemTenGodFlags(0, 7) And FourPillarsChart.StemTenGodFlags(2, 7) Or FourPillarsChart.StemTenGodFlags(1, 7) And FourPillarsChart.StemTenGodFlags(2, 7) Then CaptionText = CaptionText & "正印正印不相当，此人自尊心过强。自尊过强遭失败，职业不定在命上，心比天高命似纸，虽然心硬命不强。" & vbNewLine
        ' Each 偏财 pair tests TenGodInStems(6) together with one other column and appends
        ' independently of the rest.
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(9) Then CaptionText = CaptionText & "偏财比肩命不合，生来克父疾病多，一生事业难开运，祖业家产犯争夺。一生夫妻难合睦，男女色情有风波。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(10) Then CaptionText = CaptionText & "偏财劫财两无功，克财克父命中逢。男女婚姻都有变，异性纠纷不会清，争来钱财难保守，常因亲朋破财凶。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(4) Then CaptionText = CaptionText & "偏财食神事业通，多利多益益财荣，生来能得父妾助，做官为宦为享通。八字造就无更改，生贫后富命中逢。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(3) Then CaptionText = CaptionText & "偏财伤官福自来，他人失败你得财。一生母亲多冷落，情妇为你好招灾，女命难把贵夫得，晚婚再婚命里该。" & vbNewLine
        ' This pair, TenGodInStems(6) with (5), differs from the 正财比肩 test below, which needs (5)
        ' with (9).
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(5) Then CaptionText = CaptionText & "偏财正财生意兴，市农工商不久长，正业副业全都有，两项一起来经营，四柱再翁财来见，外财光滑内里空。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(2) Then CaptionText = CaptionText & "偏财偏官命不佳，辛劳倍至把财发，常为女人把财破，与父无缘定不差。阴差阳错把婚配，招至离婚或再嫁。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(1) Then CaptionText = CaptionText & "偏财正官吉含凶，众人之助事业通。为干事业责任重，自尊心强传美名，最怕暗中小人害，因名因利有官讼。" & vbNewLine
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(8) Then CaptionText = CaptionText & "偏财偏印运不通，劳苦不断命中逢，小本经营为大吉，要做大事不成功。自幼不得父母爱，反与伯父对心情。" & vbNewLine
        ' This has the same column pair as the earlier 正印偏财 test, in reverse order, so a chart
        ' that meets it also gets that verse.
        If FourPillarsChart.TenGodInStems(6) And FourPillarsChart.TenGodInStems(7) Then CaptionText = CaptionText & "偏财正印福禄高，一生不把灾病招。妻贤子孝父母爱，平生福份不算薄，天生就有人来助，红尘世界把名标。" & vbNewLine
        '正财
        If FourPillarsChart.TenGodInStems(5) And FourPillarsChart.TenGodInStems(9) Then CaptionText = CaptionText & "正财比肩本有财，人称富翁命带来，一生进财似流水，亲朋破财命里该。团体协作不长久，独立自主去发财。" & vbNewLine

        ' With nothing appended, the length is the ten-character heading, and the placeholder is
        ' added. A single verse such as the eight-character 年上正财祖业强。 already raises it to 18, so
        ' any match skips the placeholder.
        If CaptionText.Length <= 15 Then
            CaptionText = CaptionText & "无资料"
        End If
        ' The returned string is the same one left in CaptionText, so the field holds the report
        ' after the call as well.
        Return CaptionText
    End Function


End Module
