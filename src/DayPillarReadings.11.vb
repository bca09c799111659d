Partial Module DayPillarReadings

    ''' <summary>
    ''' Builds the reading for the six 癸 day pillars: 癸丑, 癸卯, 癸巳, 癸未, 癸酉 and 癸亥. On a 癸 day the
    ''' twelve hour pillars run from 壬子 to 癸亥. The exact day and hour pair sets PendingText to the
    ''' general reading: the day branch, the hour pillar's god and how the day and hour branches
    ''' meet. Remarks whose test holds are then appended to BaziChart.TextD. With no match, neither
    ''' is touched.
    ''' </summary>
    Public Sub AppendClosingReadings()
        ' Each pair appears on one line only, so PendingText is written at most once per call.
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸丑日壬子时生，日坐七杀，身居冠带；时上劫财，癸禄在子，日禄归时。日时相合，夫妻和顺，子女孝顺。"
        ' 丑 meeting 丑 takes 日时地支相同. In this method only 酉酉 and 亥亥 take the 同支自刑 sentence instead.
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸丑日癸丑时生，日坐七杀，身居冠带；时上比肩，坐下七杀，比肩敌杀。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸丑日甲寅时生，日坐七杀，身居冠带；时上伤官，木秀泄气。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸丑日乙卯时生，日坐七杀，身居冠带；时上食神，坐卯木长生，食神生旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸丑日丙辰时生，日坐七杀，身居冠带；时上正财，坐辰土水库，身财两停。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸丑日丁巳时生，日坐七杀，身居冠带；时上偏财，巳中戊土正官、庚金正印。"
        ' 丑 and 午 take 相害. The reverse pair never occurs, because 午 is not a 癸 day branch.
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸丑日戊午时生，日坐七杀，身居冠带；戊癸相合，时上正官合身，午中丁火偏财生官。日时相害，骨肉多怨。"
        ' 丑 and 未 take 相冲, and the 癸未 day with 癸丑 hour carries the same sentence from the other
        ' side.
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸丑日己未时生，日坐七杀，身居冠带；时上七杀，坐未土七杀，杀重身轻。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸丑日庚申时生，日坐七杀，身居冠带；时上正印，坐申金印绶，印星生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸丑日辛酉时生，日坐七杀，身居冠带；时上偏印，坐酉金枭神，印重身强。日时半合，家道兴旺。"
        ' 丑 and 戌 take 相刑, as do 卯子, 巳寅 and 未戌 in the other blocks.
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸丑日壬戌时生，日坐七杀，身居冠带；时上劫财，坐戌土正官，劫财有制。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸丑日癸亥时生，日坐七杀，身居冠带；时上比肩，坐亥水帝旺，身旺。"
        ' The 癸卯 block begins here. Its day clause is a single phrase, 日坐食神长生, while the other
        ' five blocks use two comma-separated parts.
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸卯日壬子时生，日坐食神长生；时上劫财，癸禄在子，日禄归时。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸卯日癸丑时生，日坐食神长生；时上比肩，坐下七杀，比肩敌杀。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸卯日甲寅时生，日坐食神长生；时上伤官，木秀泄气。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸卯日乙卯时生，日坐食神长生；时上食神，坐卯木长生，食神生旺。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸卯日丙辰时生，日坐食神长生；时上正财，坐辰土水库，身财两停。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸卯日丁巳时生，日坐食神长生；时上偏财，巳中戊土正官、庚金正印。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸卯日戊午时生，日坐食神长生；戊癸相合，时上正官合身，午中丁火偏财生官。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸卯日己未时生，日坐食神长生；时上七杀，坐未土七杀，杀重身轻。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸卯日庚申时生，日坐食神长生；时上正印，坐申金印绶，印星生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸卯日辛酉时生，日坐食神长生；时上偏印，坐酉金枭神，印重身强。日时相冲，夫妻子女缘薄，宜晚婚。"
        ' 卯 and 戌 take the 相合 sentence.
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸卯日壬戌时生，日坐食神长生；时上劫财，坐戌土正官，劫财有制。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸卯" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸卯日癸亥时生，日坐食神长生；时上比肩，坐亥水帝旺，身旺。日时半合，家道兴旺。"
        ' The 癸巳 block begins here, with the day clause 日坐财官印，身居胎地 on each of its twelve lines.
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸巳日壬子时生，日坐财官印，身居胎地；时上劫财，癸禄在子，日禄归时。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸巳日癸丑时生，日坐财官印，身居胎地；时上比肩，坐下七杀，比肩敌杀。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸巳日甲寅时生，日坐财官印，身居胎地；时上伤官，木秀泄气。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸巳日乙卯时生，日坐财官印，身居胎地；时上食神，坐卯木长生，食神生旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸巳日丙辰时生，日坐财官印，身居胎地；时上正财，坐辰土水库，身财两停。"
        ' 巳 meeting 巳 takes 日时地支相同.
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸巳日丁巳时生，日坐财官印，身居胎地；时上偏财，巳中戊土正官、庚金正印。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸巳日戊午时生，日坐财官印，身居胎地；戊癸相合，时上正官合身，午中丁火偏财生官。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸巳日己未时生，日坐财官印，身居胎地；时上七杀，坐未土七杀，杀重身轻。"
        ' 巳 and 申 take 刑中带合. This is the same sentence the 丙申 day with 癸巳 hour uses in the 丙
        ' readings.
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸巳日庚申时生，日坐财官印，身居胎地；时上正印，坐申金印绶，印星生身。日时刑中带合，先难后易。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸巳日辛酉时生，日坐财官印，身居胎地；时上偏印，坐酉金枭神，印重身强。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸巳日壬戌时生，日坐财官印，身居胎地；时上劫财，坐戌土正官，劫财有制。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸巳" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸巳日癸亥时生，日坐财官印，身居胎地；时上比肩，坐亥水帝旺，身旺。日时相冲，夫妻子女缘薄，宜晚婚。"
        ' The 癸未 block begins here; 未 and 子 take the 相害 sentence.
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸未日壬子时生，日坐七杀墓库；时上劫财，癸禄在子，日禄归时。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸未日癸丑时生，日坐七杀墓库；时上比肩，坐下七杀，比肩敌杀。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸未日甲寅时生，日坐七杀墓库；时上伤官，木秀泄气。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸未日乙卯时生，日坐七杀墓库；时上食神，坐卯木长生，食神生旺。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸未日丙辰时生，日坐七杀墓库；时上正财，坐辰土水库，身财两停。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸未日丁巳时生，日坐七杀墓库；时上偏财，巳中戊土正官、庚金正印。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸未日戊午时生，日坐七杀墓库；戊癸相合，时上正官合身，午中丁火偏财生官。日时相合，夫妻和顺，子女孝顺。"
        ' 未 meeting 未 takes 日时地支相同.
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸未日己未时生，日坐七杀墓库；时上七杀，坐未土七杀，杀重身轻。日时地支相同，主自立成家。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸未日庚申时生，日坐七杀墓库；时上正印，坐申金印绶，印星生身。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸未日辛酉时生，日坐七杀墓库；时上偏印，坐酉金枭神，印重身强。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸未日壬戌时生，日坐七杀墓库；时上劫财，坐戌土正官，劫财有制。日时相刑，六亲缘薄，晚年多劳。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸未" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸未日癸亥时生，日坐七杀墓库；时上比肩，坐亥水帝旺，身旺。"
        ' The 癸酉 block begins here, with the day clause 日坐偏印，身居病地.
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸酉日壬子时生，日坐偏印，身居病地；时上劫财，癸禄在子，日禄归时。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸酉日癸丑时生，日坐偏印，身居病地；时上比肩，坐下七杀，比肩敌杀。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸酉日甲寅时生，日坐偏印，身居病地；时上伤官，木秀泄气。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸酉日乙卯时生，日坐偏印，身居病地；时上食神，坐卯木长生，食神生旺。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸酉日丙辰时生，日坐偏印，身居病地；时上正财，坐辰土水库，身财两停。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸酉日丁巳时生，日坐偏印，身居病地；时上偏财，巳中戊土正官、庚金正印。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸酉日戊午时生，日坐偏印，身居病地；戊癸相合，时上正官合身，午中丁火偏财生官。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸酉日己未时生，日坐偏印，身居病地；时上七杀，坐未土七杀，杀重身轻。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸酉日庚申时生，日坐偏印，身居病地；时上正印，坐申金印绶，印星生身。"
        ' 酉 meeting 酉 takes 同支自刑 rather than 日时地支相同.
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸酉日辛酉时生，日坐偏印，身居病地；时上偏印，坐酉金枭神，印重身强。日时同支自刑，性情孤执，凡事宜忍。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸酉日壬戌时生，日坐偏印，身居病地；时上劫财，坐戌土正官，劫财有制。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸酉" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸酉日癸亥时生，日坐偏印，身居病地；时上比肩，坐亥水帝旺，身旺。"
        ' The 癸亥 block begins here, with the day clause 日坐劫财帝旺，身旺.
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "壬子") Then PendingText = "癸亥日壬子时生，日坐劫财帝旺，身旺；时上劫财，癸禄在子，日禄归时。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Then PendingText = "癸亥日癸丑时生，日坐劫财帝旺，身旺；时上比肩，坐下七杀，比肩敌杀。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "甲寅") Then PendingText = "癸亥日甲寅时生，日坐劫财帝旺，身旺；时上伤官，木秀泄气。日时相合，夫妻和顺，子女孝顺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "乙卯") Then PendingText = "癸亥日乙卯时生，日坐劫财帝旺，身旺；时上食神，坐卯木长生，食神生旺。日时半合，家道兴旺。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "丙辰") Then PendingText = "癸亥日丙辰时生，日坐劫财帝旺，身旺；时上正财，坐辰土水库，身财两停。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "丁巳") Then PendingText = "癸亥日丁巳时生，日坐劫财帝旺，身旺；时上偏财，巳中戊土正官、庚金正印。日时相冲，夫妻子女缘薄，宜晚婚。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "戊午") Then PendingText = "癸亥日戊午时生，日坐劫财帝旺，身旺；戊癸相合，时上正官合身，午中丁火偏财生官。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "己未") Then PendingText = "癸亥日己未时生，日坐劫财帝旺，身旺；时上七杀，坐未土七杀，杀重身轻。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "庚申") Then PendingText = "癸亥日庚申时生，日坐劫财帝旺，身旺；时上正印，坐申金印绶，印星生身。日时相害，骨肉多怨。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "辛酉") Then PendingText = "癸亥日辛酉时生，日坐劫财帝旺，身旺；时上偏印，坐酉金枭神，印重身强。"
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "壬戌") Then PendingText = "癸亥日壬戌时生，日坐劫财帝旺，身旺；时上劫财，坐戌土正官，劫财有制。"
        ' 亥 meeting 亥 is the second same-branch pair here that takes 同支自刑.
        If (FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸亥") Then PendingText = "癸亥日癸亥时生，日坐劫财帝旺，身旺；时上比肩，坐亥水帝旺，身旺。日时同支自刑，性情孤执，凡事宜忍。"
        ' The season remark follows the god of the hour stem, PillarNames(7), whatever the day
        ' branch, so there is one line per pair of hour stems, giving the spring, summer, autumn and
        ' winter texts. A 癸 day wants 庚辛 metal as its source in spring and summer, 丁 fire against
        ' the seal in autumn and 丙丁 warmth in winter.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(7) = "甲" Or BaziChart.PillarNames(7) = "乙") Then AppendSeasonRemark("木旺泄水太过，须见庚辛金生扶，否则劳而少成", "火旺水涸，又逢食伤泄气，身弱不任，须见庚辛", "金白水清，身旺食伤泄秀，聪明富贵", "水寒木冻，食伤无火不能发荣，须见丙丁火暖局")
        ' This line covers the hours 丙辰 and 丁巳. Its winter text is the one that treats the wealth
        ' fire as warming the chart.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(7) = "丙" Or BaziChart.PillarNames(7) = "丁") Then AppendSeasonRemark("身弱逢财，须印绶比劫帮身方能得财", "财星当令，身弱财重，富屋贫人，须比劫帮身", "印旺身强，得财星破印为用，主富", "水寒得丙丁财星暖局，主富贵")
        ' This line covers the hours 戊午 and 己未. The autumn text relies on 庚辛 seal in the autumn
        ' months to carry the officer.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(7) = "戊" Or BaziChart.PillarNames(7) = "己") Then AppendSeasonRemark("伤官当令克官，多是非，须见印绶", "财旺生官杀，身弱难任，须庚辛印绶化之", "官杀得印绶化之，官印相生，主贵", "水旺得戊己官杀堤防，主有威权，见丙丁更佳")
        ' This line covers the hours 庚申 and 辛酉. The autumn text asks for 丁 fire to break an excess
        ' of seal.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(7) = "庚" Or BaziChart.PillarNames(7) = "辛") Then AppendSeasonRemark("木旺泄气，得庚辛印绶生扶，主清贵", "水源枯竭，得庚辛印绶发源，主贵", "印绶重叠，母多子病，须见丁火财星制印方好", "水旺又逢印生，寒冷太过，须见丙丁火方吉")
        ' This line covers four hour pillars, 壬子, 癸丑, 壬戌 and 癸亥, so it fires more often than the
        ' others. The texts must stay in spring, summer, autumn, winter order.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(7) = "壬" Or BaziChart.PillarNames(7) = "癸") Then AppendSeasonRemark("身弱得比劫帮扶，可任食伤泄秀，聪明有才", "身弱得比劫扶助，可以任财，主富", "身旺比劫又多，须见官杀制之，否则劳碌无成", "水势泛滥，比劫太旺，须戊土堤防、丙丁暖局，否则漂泊")
        ' Rules of one hour pillar, then the day branch's addition to the summer or winter remark and
        ' the rules of single pairs. TenGodCounts(1 to 10) counts the stems 甲 to 癸 and
        ' TwelveStageCounts(1 to 12) the branches 子 to 亥 over all eight places. A luck test looks
        ' for 午, a southern run, in column 2 of SplitCharacters rows 2 to 5; one row is enough.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "壬子" And FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6) = 0 Then BaziChart.TextD += "柱中不见戊己官星，日禄归时，青云得路，主贵。"
        ' Besides zero 戊 and 己, this needs TwelveStageCounts(9) = 0, meaning no 申 branch anywhere.
        ' A 申 year branch alone is enough to skip it.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "甲寅" And FourPillarsChart.TenGodCounts(5) + FourPillarsChart.TenGodCounts(6) = 0 And FourPillarsChart.TwelveStageCounts(9) = 0 Then BaziChart.TextD += "柱中不见戊己官星，又无申字冲寅，以刑合格论，寅刑出巳中戊土为官，主贵。"
        ' One 辛 anywhere fires this on the 乙卯 hour.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "乙卯" And FourPillarsChart.TenGodCounts(8) > 0 Then BaziChart.TextD += "柱中见辛金偏印，枭神夺食，衣禄有损。"
        ' The 庚 and 辛 counts are summed, so either stem alone passes.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "丁巳" And FourPillarsChart.TenGodCounts(7) + FourPillarsChart.TenGodCounts(8) > 0 Then BaziChart.TextD += "柱中透庚辛印星，财官印全，主富贵。"
        ' Only 巳 and 午 months qualify, not 未. One 壬 anywhere blocks the remark.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "戊午" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午") And FourPillarsChart.TenGodCounts(9) = 0 Then BaziChart.TextD += "生于巳午月，柱中不见壬水破格，戊癸合化火，以化气格论，富贵。"
        ' This needs the 己未 hour and any 乙. With no 乙 the hour gets only its pair reading and
        ' season remark.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "己未" And FourPillarsChart.TenGodCounts(2) > 0 Then BaziChart.TextD += "柱中见乙木食神制杀，主有威权。"
        ' Any one of the four rows holding 午 in column 2 is enough. No other cell is read.
        If BaziChart.PillarNames(5) = "癸" And FourPillarsChart.PillarGanZhi(4) = "癸亥" And (FourPillarsChart.SplitCharacters(2, 2) = "午" Or FourPillarsChart.SplitCharacters(3, 2) = "午" Or FourPillarsChart.SplitCharacters(4, 2) = "午" Or FourPillarsChart.SplitCharacters(5, 2) = "午") Then BaziChart.TextD += "行南方财运，水火既济，发福。"
        ' Among the six 癸 day branches, only 酉, 亥 and 丑 get this summer sentence. 卯, 巳 and 未 get
        ' none.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(4) = "巳" Or BaziChart.PillarNames(4) = "午" Or BaziChart.PillarNames(4) = "未") And (BaziChart.PillarNames(6) = "酉" Or BaziChart.PillarNames(6) = "亥" Or BaziChart.PillarNames(6) = "丑") Then BaziChart.TextD += "日支金水有根，不惧火旺。"
        ' Only 巳 and 未 qualify in winter. Unlike the 丙 readings, a 卯 day branch gets neither
        ' day-branch sentence in any season.
        If BaziChart.PillarNames(5) = "癸" And (BaziChart.PillarNames(4) = "亥" Or BaziChart.PillarNames(4) = "子" Or BaziChart.PillarNames(4) = "丑") And (BaziChart.PillarNames(6) = "巳" Or BaziChart.PillarNames(6) = "未") Then BaziChart.TextD += "日支藏火，可解寒凝。"
        ' This rule reads PillarGanZhi in either order, 癸亥 then 癸丑 or the reverse, and does not
        ' test PillarNames(5). 亥 and 丑 sit on both sides of 子. TwelveStageCounts(1) = 0 means no 子
        ' branch anywhere; a single 子 blocks the remark.
        If ((FourPillarsChart.PillarGanZhi(3) = "癸亥" And FourPillarsChart.PillarGanZhi(4) = "癸丑") Or (FourPillarsChart.PillarGanZhi(3) = "癸丑" And FourPillarsChart.PillarGanZhi(4) = "癸亥")) And FourPillarsChart.TwelveStageCounts(1) = 0 Then BaziChart.TextD += "日时拱子禄，柱中不见子字填实，主贵显。"
    End Sub

End Module
