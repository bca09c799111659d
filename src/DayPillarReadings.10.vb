Partial Module DayPillarReadings

    ''' <summary>
    ''' Builds the reading for the six 丙 day pillars: 丙子, 丙寅, 丙辰, 丙午, 丙申 and 丙戌. On a 丙 day the
    ''' twelve hour pillars run from 戊子 to 己亥. The exact day and hour pair sets PendingText to the
    ''' general reading: the day branch, the hour pillar's god and how the day and hour branches
    ''' meet. Remarks whose test holds are then appended to BaziChart.TextD. With no match, neither
    ''' is touched.
    ''' </summary>
    Public Sub BuildDayHourReading()
        ' Each pair appears on one line only, so PendingText is written at most once per call.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙子日戊子时生，日坐子水正官，身居胎地；时上食神，坐下子水正官。日时地支相同，主自立成家。"
        ' Each reading has three parts. The day pillar's clause comes first and ends at the
        ' full-width semicolon, the hour pillar's clause follows, and an optional sentence last
        ' names how the day and hour branches meet. Here 子 and 丑 take the 相合 sentence.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙子日己丑时生，日坐子水正官，身居胎地；时上伤官，丑土湿泥晦火。日时相合，夫妻和顺，子女孝顺。"
        ' The text ends after the hour clause because the branches 子 and 寅 carry no relation
        ' sentence in these readings. Not every line has the third part.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙子日庚寅时生，日坐子水正官，身居胎地；时上偏财，坐丙火长生之地，身财两停。"
        ' 子 and 卯 take the 相刑 sentence. A given hour pillar's clause is word for word the same in
        ' all six day blocks. This 辛卯 clause is repeated for the 丙寅, 丙辰, 丙午, 丙申 and 丙戌 days, so an
        ' edit to it must be made six times to keep the readings consistent.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙子日辛卯时生，日坐子水正官，身居胎地；丙辛相合，时上正财合身，卯木正印生身。日时相刑，六亲缘薄，晚年多劳。"
        ' 子 and 辰 take the 半合 sentence. The same sentence is attached to 子申, 寅午, 辰子, 午寅, 午戌, 申子
        ' and 戌午 elsewhere in this method.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙子日壬辰时生，日坐子水正官，身居胎地；时上七杀，坐辰土食神，杀有制。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙子日癸巳时生，日坐子水正官，身居胎地；丙禄在巳，禄归时上，时干透癸水正官。"
        ' 子 and 午 take the 相冲 sentence. Clashes are written from both sides: the same sentence
        ' appears for 午 day with 子 hour, and likewise for 寅申/申寅 and 辰戌/戌辰.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙子日甲午时生，日坐子水正官，身居胎地；时上偏印，坐午火羊刃，身旺印重。日时相冲，夫妻子女缘薄，宜晚婚。"
        ' 子 and 未 take the 相害 sentence. Its reverse, 午 day with 丑 hour, carries the same wording
        ' in the 丙午 block.
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙子日乙未时生，日坐子水正官，身居胎地；时上正印，坐未土伤官，印星护身。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙子日丙申时生，日坐子水正官，身居胎地；时上比肩，坐申金偏财，比肩分财。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙子日丁酉时生，日坐子水正官，身居胎地；时上劫财，坐酉金正财，劫财夺财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙子日戊戌时生，日坐子水正官，身居胎地；时上食神，戌为火库，火土相生太过。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙子" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙子日己亥时生，日坐子水正官，身居胎地；时上伤官，坐亥水七杀，亥为丙火绝地。"
        ' The 丙寅 block begins here. Its day clause, 日坐长生，印绶护身, is repeated unchanged on all twelve
        ' hour lines of the block. A wording change to the day clause therefore touches twelve
        ' lines.
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙寅日戊子时生，日坐长生，印绶护身；时上食神，坐下子水正官。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙寅日己丑时生，日坐长生，印绶护身；时上伤官，丑土湿泥晦火。"
        ' When day and hour branches are the same, as 寅 and 寅 here, the text uses 日时地支相同. The 辰辰
        ' and 午午 lines use the 同支自刑 sentence instead, so the two same-branch sentences are not
        ' interchangeable.
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙寅日庚寅时生，日坐长生，印绶护身；时上偏财，坐丙火长生之地，身财两停。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙寅日辛卯时生，日坐长生，印绶护身；丙辛相合，时上正财合身，卯木正印生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙寅日壬辰时生，日坐长生，印绶护身；时上七杀，坐辰土食神，杀有制。"
        ' 寅 and 巳 take 相刑. 申 and 巳 in the 丙申 block get the different 刑中带合 sentence.
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙寅日癸巳时生，日坐长生，印绶护身；丙禄在巳，禄归时上，时干透癸水正官。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙寅日甲午时生，日坐长生，印绶护身；时上偏印，坐午火羊刃，身旺印重。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙寅日乙未时生，日坐长生，印绶护身；时上正印，坐未土伤官，印星护身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙寅日丙申时生，日坐长生，印绶护身；时上比肩，坐申金偏财，比肩分财。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙寅日丁酉时生，日坐长生，印绶护身；时上劫财，坐酉金正财，劫财夺财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙寅日戊戌时生，日坐长生，印绶护身；时上食神，戌为火库，火土相生太过。"
        ' 寅 and 亥 take the 相合 sentence, as 子丑, 辰酉, 午未 and 戌卯 do in the other blocks.
        If (FourPillarsChart.PillarGanZhi(3) = "丙寅" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙寅日己亥时生，日坐长生，印绶护身；时上伤官，坐亥水七杀，亥为丙火绝地。日时相合，夫妻和顺，子女孝顺。"
        ' The 丙辰 block begins here, with the day clause 日坐食神，身居冠带 on each of its twelve lines.
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙辰日戊子时生，日坐食神，身居冠带；时上食神，坐下子水正官。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙辰日己丑时生，日坐食神，身居冠带；时上伤官，丑土湿泥晦火。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙辰日庚寅时生，日坐食神，身居冠带；时上偏财，坐丙火长生之地，身财两停。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙辰日辛卯时生，日坐食神，身居冠带；丙辛相合，时上正财合身，卯木正印生身。日时相害，骨肉多怨。"
        ' 辰 meeting 辰 gets 同支自刑 rather than 日时地支相同, unlike the 子子, 寅寅, 申申 and 戌戌 lines.
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙辰日壬辰时生，日坐食神，身居冠带；时上七杀，坐辰土食神，杀有制。日时同支自刑，性情孤执，凡事宜忍。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙辰日癸巳时生，日坐食神，身居冠带；丙禄在巳，禄归时上，时干透癸水正官。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙辰日甲午时生，日坐食神，身居冠带；时上偏印，坐午火羊刃，身旺印重。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙辰日乙未时生，日坐食神，身居冠带；时上正印，坐未土伤官，印星护身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙辰日丙申时生，日坐食神，身居冠带；时上比肩，坐申金偏财，比肩分财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙辰日丁酉时生，日坐食神，身居冠带；时上劫财，坐酉金正财，劫财夺财。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙辰日戊戌时生，日坐食神，身居冠带；时上食神，戌为火库，火土相生太过。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙辰" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙辰日己亥时生，日坐食神，身居冠带；时上伤官，坐亥水七杀，亥为丙火绝地。"
        ' The 丙午 block begins here. Its day clause has two comma-separated parts, 日坐羊刃帝旺 and 身旺.
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙午日戊子时生，日坐羊刃帝旺，身旺；时上食神，坐下子水正官。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙午日己丑时生，日坐羊刃帝旺，身旺；时上伤官，丑土湿泥晦火。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙午日庚寅时生，日坐羊刃帝旺，身旺；时上偏财，坐丙火长生之地，身财两停。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙午日辛卯时生，日坐羊刃帝旺，身旺；丙辛相合，时上正财合身，卯木正印生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙午日壬辰时生，日坐羊刃帝旺，身旺；时上七杀，坐辰土食神，杀有制。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙午日癸巳时生，日坐羊刃帝旺，身旺；丙禄在巳，禄归时上，时干透癸水正官。"
        ' 午 meeting 午 is the second same-branch pair that takes 同支自刑.
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙午日甲午时生，日坐羊刃帝旺，身旺；时上偏印，坐午火羊刃，身旺印重。日时同支自刑，性情孤执，凡事宜忍。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙午日乙未时生，日坐羊刃帝旺，身旺；时上正印，坐未土伤官，印星护身。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙午日丙申时生，日坐羊刃帝旺，身旺；时上比肩，坐申金偏财，比肩分财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙午日丁酉时生，日坐羊刃帝旺，身旺；时上劫财，坐酉金正财，劫财夺财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙午日戊戌时生，日坐羊刃帝旺，身旺；时上食神，戌为火库，火土相生太过。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙午日己亥时生，日坐羊刃帝旺，身旺；时上伤官，坐亥水七杀，亥为丙火绝地。"
        ' The 丙申 block begins here, with the day clause 日坐偏财，身居病地.
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙申日戊子时生，日坐偏财，身居病地；时上食神，坐下子水正官。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙申日己丑时生，日坐偏财，身居病地；时上伤官，丑土湿泥晦火。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙申日庚寅时生，日坐偏财，身居病地；时上偏财，坐丙火长生之地，身财两停。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙申日辛卯时生，日坐偏财，身居病地；丙辛相合，时上正财合身，卯木正印生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙申日壬辰时生，日坐偏财，身居病地；时上七杀，坐辰土食神，杀有制。"
        ' 申 and 巳 take 刑中带合, the only relation sentence of its kind in this method. The 癸巳 day
        ' with 庚申 hour in the 癸 readings uses the same sentence.
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙申日癸巳时生，日坐偏财，身居病地；丙禄在巳，禄归时上，时干透癸水正官。日时刑中带合，先难后易。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙申日甲午时生，日坐偏财，身居病地；时上偏印，坐午火羊刃，身旺印重。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙申日乙未时生，日坐偏财，身居病地；时上正印，坐未土伤官，印星护身。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙申日丙申时生，日坐偏财，身居病地；时上比肩，坐申金偏财，比肩分财。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙申日丁酉时生，日坐偏财，身居病地；时上劫财，坐酉金正财，劫财夺财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙申日戊戌时生，日坐偏财，身居病地；时上食神，戌为火库，火土相生太过。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙申" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙申日己亥时生，日坐偏财，身居病地；时上伤官，坐亥水七杀，亥为丙火绝地。日时相害，骨肉多怨。"
        ' The 丙戌 block begins here, with the day clause 日坐食神，火入墓库.
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "戊子") Then PendingText = "丙戌日戊子时生，日坐食神，火入墓库；时上食神，坐下子水正官。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "己丑") Then PendingText = "丙戌日己丑时生，日坐食神，火入墓库；时上伤官，丑土湿泥晦火。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "庚寅") Then PendingText = "丙戌日庚寅时生，日坐食神，火入墓库；时上偏财，坐丙火长生之地，身财两停。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "辛卯") Then PendingText = "丙戌日辛卯时生，日坐食神，火入墓库；丙辛相合，时上正财合身，卯木正印生身。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "壬辰") Then PendingText = "丙戌日壬辰时生，日坐食神，火入墓库；时上七杀，坐辰土食神，杀有制。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "癸巳") Then PendingText = "丙戌日癸巳时生，日坐食神，火入墓库；丙禄在巳，禄归时上，时干透癸水正官。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "甲午") Then PendingText = "丙戌日甲午时生，日坐食神，火入墓库；时上偏印，坐午火羊刃，身旺印重。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "乙未") Then PendingText = "丙戌日乙未时生，日坐食神，火入墓库；时上正印，坐未土伤官，印星护身。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "丙申") Then PendingText = "丙戌日丙申时生，日坐食神，火入墓库；时上比肩，坐申金偏财，比肩分财。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "丁酉") Then PendingText = "丙戌日丁酉时生，日坐食神，火入墓库；时上劫财，坐酉金正财，劫财夺财。日时相害，骨肉多怨。"
        ' 戌 meeting 戌 takes 日时地支相同, matching 子子, 寅寅 and 申申.
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "戊戌") Then PendingText = "丙戌日戊戌时生，日坐食神，火入墓库；时上食神，戌为火库，火土相生太过。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "丙戌" And FourPillarsChart.PillarGanZhi(4) = "己亥") Then PendingText = "丙戌日己亥时生，日坐食神，火入墓库；时上伤官，坐亥水七杀，亥为丙火绝地。"
        ' The season remark follows the god of the hour stem, PillarNames(7), whatever the day
        ' branch, so there is one line per pair of hour stems, giving the spring, summer, autumn and
        ' winter texts. A 丙 day wants 壬 water in summer, 甲 wood against the killings in winter and
        ' company against the wealth in autumn.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(7) = "戊" Or BaziChart.PillarNames(7) = "己") Then AppendSeasonRemark("木旺生火，身强能任食伤泄秀，聪明富足", "火炎土燥，食伤无水调润，须柱中见壬水方吉", "身弱又逢食伤泄气，宜行东南运扶身", "官杀当令，食神制杀，反主有权")
        ' The five season lines test disjoint pairs of hour stems, so at most one of them calls
        ' AppendSeasonRemark per chart. Worked example: hour 庚寅 in a 酉 month gives PillarNames(7)
        ' = 庚, so this line appends "生于秋季，财星当令，身弱财多，须比劫帮身方能享用。". The four texts must stay in
        ' spring, summer, autumn, winter order. Swapping two of them silently moves a remark into
        ' the wrong season.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(7) = "庚" Or BaziChart.PillarNames(7) = "辛") Then AppendSeasonRemark("印旺身强，财星破印为用，主富", "身旺能任财，主富，见壬水更佳", "财星当令，身弱财多，须比劫帮身方能享用", "身弱财生官杀，多病少成，须行东南运")
        ' This line covers the hours 壬辰 and 癸巳. Its summer text is the one that names 壬 water as
        ' the season's need being met.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(7) = "壬" Or BaziChart.PillarNames(7) = "癸") Then AppendSeasonRemark("木火相生，官杀得印化，主贵", "火旺得水既济，官杀为调候之神，主大贵", "财旺生官杀，身弱难当，须印绶化之", "官杀太重，身弱难任，须见甲木印绶化杀方吉")
        ' This line covers the hours 甲午 and 乙未. The 戊己 line covers four hour pillars, while each
        ' other stem pair covers two.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(7) = "甲" Or BaziChart.PillarNames(7) = "乙") Then AppendSeasonRemark("印绶重叠，木多火塞，须见壬水或庚金方好", "火旺又逢印生，太过无制，须见壬水，否则孤寒", "财旺身衰，得印绶生扶，主清贵", "官杀旺而得印绶化之，杀印相生，主贵")
        ' This line covers the hours 丙申 and 丁酉. Here the spring and summer texts both point to 壬
        ' water.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(7) = "丙" Or BaziChart.PillarNames(7) = "丁") Then AppendSeasonRemark("身旺比劫又多，宜见壬水七杀制之，否则劳碌", "比劫争旺，火势太烈，无壬水则贫寒多灾", "财旺得比劫帮身，身财两停，主富", "身弱得比劫帮扶，可任官杀，主中贵")
        ' Rules of one hour pillar, then the day branch's addition to the summer or winter remark and
        ' the rules of single pairs. TenGodCounts(1 to 10) counts the stems 甲 to 癸 and
        ' TwelveStageCounts(1 to 12) the branches 子 to 亥 over all eight places. A luck test looks
        ' for 午, a southern run, in column 2 of SplitCharacters rows 2 to 5; one row is enough.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "戊子" And FourPillarsChart.TenGodCounts(1) > 0 Then BaziChart.TextD += "柱中见甲木偏印，枭神夺食，衣禄有损。"
        ' Any 甲 or 乙 anywhere is enough. Counts of 0 and 2 sum to 2 and pass.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "己丑" And FourPillarsChart.TenGodCounts(1) + FourPillarsChart.TenGodCounts(2) > 0 Then BaziChart.TextD += "柱中有甲乙印绶，伤官佩印，主贵。"
        ' All four tests must hold: the 辛卯 hour, a month branch of 亥 or 子, and zero 丁 and zero 戊.
        ' A single 戊 anywhere, or a 丑 month, blocks the remark.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "辛卯" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子") And FourPillarsChart.TenGodCounts(4) = 0 And FourPillarsChart.TenGodCounts(5) = 0 Then BaziChart.TextD += "生于亥子月，柱中不见丁戊破格，丙辛化水，以化气格论，贵显。"
        ' One 戊 anywhere satisfies the count test. The remark's wording assumes it shows on a
        ' stem, and the count is what bears this out.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "壬辰" And FourPillarsChart.TenGodCounts(5) > 0 Then BaziChart.TextD += "柱中透戊土，食神制杀，主有威权。"
        ' On a 癸巳 hour the hour stem itself is one 癸, so TenGodCounts(10) is at least 1. Requiring
        ' exactly 1 means no second 癸 anywhere, and zero 壬 rules out mixing. With 癸 counted 2 the
        ' remark is skipped.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "癸巳" And FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(10) = 1 Then BaziChart.TextD += "柱中不见壬水七杀混杂，官星清纯，主清贵。"
        ' This needs the 甲午 hour and at least one 壬 anywhere. Without 壬 the 甲午 hour gets only the
        ' pair reading and its season remark.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "甲午" And FourPillarsChart.TenGodCounts(9) > 0 Then BaziChart.TextD += "柱中有壬水七杀制刃，刃杀相济，主武贵。"
        ' The four row tests are joined by Or, so a 午 in row 3 alone is enough. Rows outside 2 to
        ' 5, and columns other than 2, are never read.
        If BaziChart.PillarNames(5) = "丙" And FourPillarsChart.PillarGanZhi(4) = "己亥" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "行南方运，身旺能任伤杀，发福。"
        ' Worked example: a 午 month with day branch 申 passes and appends the sentence. The same
        ' month with day branch 寅 appends nothing here. Only 子, 申 and 辰 qualify in summer.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(6) = "子" Or BaziChart.PillarNames(6) = "申" Or BaziChart.PillarNames(6) = "辰") Then BaziChart.TextD += "日支藏水，可解炎燥。"
        ' Among the six 丙 day branches, 子, 辰 and 申 qualify in summer and 寅, 午 and 戌 in winter. In
        ' spring or autumn months neither sentence is added.
        If BaziChart.PillarNames(5) = "丙" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(6) = "寅" Or BaziChart.PillarNames(6) = "午" Or BaziChart.PillarNames(6) = "戌") Then BaziChart.TextD += "日支有木火之根，身有根气，可任寒水。"
        ' This rule reads PillarGanZhi rather than PillarNames(5). The day and hour branches
        ' already supply two 午, so a count of 3 or more needs a 午 in some other place. It also
        ' requires no 子 and zero 壬 and 癸. Counts of 3, 0, 0 and 0 pass; one 癸 anywhere fails it.
        If FourPillarsChart.PillarGanZhi(3) = "丙午" And FourPillarsChart.PillarGanZhi(4) = "甲午" And FourPillarsChart.TwelveStageCounts(7) >= 3 And FourPillarsChart.TwelveStageCounts(1) = 0 And FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) = 0 Then BaziChart.TextD += "午字重叠，不见子字与壬癸，以倒冲格论，冲出子中癸水为官，贵显。"
    End Sub

    ''' <summary>
    ''' Appends the remark for the birth season, read from the month branch PillarNames(4). Seasons
    ''' take three branches each, as in the 甲-day readings: 寅卯辰 spring, 巳午未 summer, 申酉戌 autumn
    ''' and 亥子丑 winter. The 丙-day and 癸-day readings both use it.
    ''' </summary>
    Private Sub AppendSeasonRemark(ByRef spring As String, ByRef summer As String, ByRef autumn As String, ByRef winter As String)
        ' Each of the twelve branches belongs to exactly one group, so at most one of these four
        ' lines appends. A month branch outside the twelve appends nothing. Each line wraps the
        ' text as prefix, text, full stop: spring text X in a 辰 month gives "生于春季，X。". Callers
        ' therefore pass texts without a closing stop.
        If (BaziChart.PillarNames(4) = "寅" Or BaziChart.PillarNames(4) = "卯" Or BaziChart.PillarNames(4) = "辰") Then BaziChart.TextD += "生于春季，" & spring & "。"
        ' Summer takes 巳, 午 and 未. These are the same three branches the summer day-branch rules
        ' in both readings test.
        If (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") Then BaziChart.TextD += "生于夏季，" & summer & "。"
        ' Autumn takes 申, 酉 and 戌. In the 丙 readings, 戌 as a month branch falls here, not into any
        ' extra rule.
        If (BaziChart.PillarNames(4) = "申" Or BaziChart.PillarNames(4) = "酉" Or BaziChart.PillarNames(4) = "戌") Then BaziChart.TextD += "生于秋季，" & autumn & "。"
        ' Winter takes 亥, 子 and 丑. This matches the winter groups that the day-branch rules in
        ' both readings test.
        If (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") Then BaziChart.TextD += "生于冬季，" & winter & "。"
    End Sub

End Module
