Partial Module HexagramFortune
    ''' <summary>
    ''' Fills ReportText with one fortune report. The report is chosen by the two stems in
    ''' BaziChart.PillarNames(1) and PillarNames(7), and its optional second line is picked by
    ''' FourPillarsChart.PillarGanZhi(4). Nothing is returned, so callers read ReportText after the
    ''' call. The method only reads elements of the two charts and never assigns to them.
    ''' </summary>
    Public Sub BuildReading()
        ' The fifty If blocks are separate tests, not an ElseIf chain. Every block tests a
        ' different stem pair, so at most one block runs, and reordering the blocks does not
        ' change the result. PillarNames(1) is tested only against 甲 to 戊, while PillarNames(7) is
        ' tested against all ten stems. Any other value matches no block, including one with extra
        ' characters or surrounding spaces, since = compares the whole string. In that case this
        ' method never assigns ReportText, and it keeps whatever it held before the call. A new
        ' block needs a pair that no other block tests; a repeated pair would let the later block
        ' overwrite the earlier one's text. And does not short-circuit, so PillarNames(7) is read
        ' by every test, even when the first comparison already failed. PillarNames therefore
        ' needs an element at index 7 before the first test runs. PillarGanZhi(4) is read only
        ' inside the block that matches.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "甲" Then
            ' This is a plain assignment, not an append. It starts the report and discards any
            ' text left from an earlier call. Every block must begin this way; using & here would
            ' glue the new report onto the old one. The first line is always the hexagram heading
            ' followed by CRLF.
            ReportText = "震卦" & vbCrLf
            ' The six tests in each block cover the pillars whose stem equals PillarNames(7). In
            ' the sixty-pair cycle a yang stem such as 甲 pairs only with 子寅辰午申戌, and a yin stem
            ' such as 乙 pairs only with 丑卯巳未酉亥. These six are therefore every valid pillar for
            ' that stem, and since the literals are distinct at most one of them appends. If
            ' PillarGanZhi(4) starts with a different stem, none of the six matches and no hour
            ' line is written. The report still goes on to 判断.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then
                ' The hour lines in this method share one layout: the pillar plus 时：, then star,
                ' image and meaning, separated by the full-width dash －. Splitting this line on －
                ' gives three parts: "甲子时：天贵星", "快风快雨" and "命运亨通，并得贵人相助。". Splitting on the ASCII
                ' hyphen finds nothing.
                ReportText = ReportText & "甲子时：天贵星－快风快雨－命运亨通，并得贵人相助。" & vbCrLf
            End If
            ' Trace with PillarGanZhi(4) = 甲寅. The 甲子 test above fails, this test appends its
            ' line, and the four below fail. ReportText is then 震卦 plus CRLF, then the 甲寅时 line
            ' plus CRLF, before the 判断 section is added.
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
                ReportText = ReportText & "甲寅时：天贵星－披风对月－先逆后顺，老来渐入佳境。" & vbCrLf
            End If
            ' In this block, consecutive pairs of pillars share a star: 天贵星 for 甲子 and 甲寅, 金鹤星 for
            ' 甲辰 and 甲午, 金鸾星 for 甲申 and 甲戌. The star part of a line therefore cannot tell the two
            ' pillars of a pair apart.
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
                ReportText = ReportText & "甲辰时：金鹤星－从林采新－生长富贵之家，结果平平。" & vbCrLf
            End If
            ' The meaning part holds a full-width comma and ends with a full-width full stop,
            ' while the fields are separated by －. A split on － keeps the meaning whole; a split
            ' on ， would cut it into two clauses.
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then
                ReportText = ReportText & "甲午时：金鹤星－牛眠荒芜－才大力大，惜乎孤立无助。" & vbCrLf
            End If
            ' The tested literal and the prefix of the appended line are the same pillar, 甲申 here.
            ' The prefix is fixed text and is not built from the tested value, so editing one
            ' without the other makes the line name a pillar the chart does not have.
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then
                ReportText = ReportText & "甲申时：金鸾星－石皐遇雨－立志坚定，终久不致穷困。" & vbCrLf
            End If
            ' This is the last hour test of the block. ReportText now holds two lines if one test
            ' matched and one line if none did. Both end in CRLF, and the blank line the next
            ' statement produces depends on that.
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
                ReportText = ReportText & "甲戌时：金鸾星－月出楼台－清高自在，一生无忧无虑。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命为人聪明，立志孤高，多学少成，博闻强记。中年自嫌孤独，四旬之后，却喜得遇贵人。有贵人酒食，无贵人财帛。大事化小，小事化无，作事疑虑，相识易疏。爱恬淡，乐清虚。只因立性不定，几番进退趑趄。不骄不吝，不傲不谄，志气豪逸，心性难拘。儿女不得力，尽是一场空。吁嗟乎，半俗之命也。" & vbCrLf
            ReportText = ReportText & vbCrLf & "远震雷霆格" & vbCrLf & "长空远响雷霆震，遍野风生凛烈威，云散鸳鸯芳草渡，风飘烟雨落花枝。" & vbCrLf & "身行吴越南经北，家住潇湘东复西，借问百年收结果，一条节竹引孩儿。" & vbCrLf & "衣食重新换，亲情沙里金，紫衣人助力，有福不相侵。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "性似电光明察快，声如雷响震瑶台，乡门休叹家南北，万里江山到几回。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "三雁分飞向吴越，楚天风月自凄凉，潇湘遥送孤鸿远，棠棣花开忆异乡。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "人持重箭弓方举，射鹿还归富贵家，终久满堂金玉盛，逢龙见虎好生涯。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "用意调琴与自饶，又添风景好萧条，多栽桃李蕃枝叶，丹桂堂前有异苗。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春花正发日迟迟，夜半风狂叶亦稀，幸有一枝红杏在，后园桃李并芳菲。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若遇辛壬休举用，只宜安静听弹琴，江边鸡唱方为梦，流水落花后有心。" & vbCrLf

        End If
        ' This block writes pillars 乙丑 to 乙亥 because PillarNames(7) is the yin stem 乙. Its 格 verse
        ' has three lines, so the line counts match the 甲/甲 block: 28 with an hour line, 27
        ' without.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "乙" Then
            ' No other block writes 恒卦, so in this method this heading by itself identifies the
            ' 甲/乙 pair.
            ReportText = "恒卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
                ReportText = ReportText & "乙丑时：紫气星－扬花化萍－根基虽薄，幸有好人相逢。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
                ReportText = ReportText & "乙卯时：紫气星－病龙行雨－久处厄境，总有升腾之日。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
                ' The meaning 虽劳而一无所获。 has no comma. Code that splits meanings on ， gets one piece
                ' for this pillar and two for most others.
                ReportText = ReportText & "乙巳时：龙高星－缘木求鱼－虽劳而一无所获。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then
                ReportText = ReportText & "乙未时：龙高星－披沙取金－一生辛苦，所得甚微。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
                ' 天破星 is the star for 乙酉 and 乙亥 here, while the 丙/癸 block uses it for 癸巳 and 癸未. A
                ' star name can recur in another block under other pillars.
                ReportText = ReportText & "乙酉时：天破星－破肩摇秋－作事无恒，动辄被人轻弃。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
                ReportText = ReportText & "乙亥时：天破星－金畔堆石－屡仆屡兴，到底不致破家。" & vbCrLf
            End If
            ' The verdict is one literal with no line break inside. Its sentences are divided only
            ' by full-width 。 and ，, so it takes exactly one report line, directly after the 判断
            ' line.
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命性格恬淡，胆气英豪。凡事不能深思远虑，几番有始无终。被人当面相讥，因始改变重重。凶处不凶，美处不美。初年壮健精神，中年心灰意懒。好事多磨，灾危淹滞。巧中成拙，是处成非。纵使成家立业，不免离别妻子。有贵人酒食缘，无贵人财帛分。只好半空半俗，此造化所招也。" & vbCrLf
            ' The 格 title is the first non-empty line after the verdict. Every title in the fifty
            ' blocks ends in 格, unlike the headings, which do not all end in 卦. Since no other
            ' block can match in the same call, this append gives ReportText its final text.
            ReportText = ReportText & vbCrLf & "流水鸳鸯格" & vbCrLf & "一双鸿雁两东西，雨打鸳鸯各自飞，每怪洞深云出晚，应嫌海阔浪来迟。" & vbCrLf & "才逢鬼宿双绳断，落到龙门一跳追，叶谢花残根本在，更深秋月始扬辉。" & vbCrLf & "寿本松柏齐，天龄不待时，鳌鱼游浅水，平步上云梯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "绿杨冉冉绕重城，飞絮飘摇逐燕轻，纵有狂风吹不散，营家虽破破还成。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风吹四雁高飞远，回首沙汀一只孤，来看江山千万里，归还依旧下平蕪。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "寅尾卯头君复发，牛羊运至问佳名，虽然涉险桑榆下，引领群仙入化城。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "经雨鸳鸯慵困倦，也应春意不栖和，莲池草绿容鴎鷺，惊起鸟飞白项多。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "夭桃花发何多艳，马首方知两果成，凤阁龙楼知有分，腰金衣紫上官京。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "天龄永命齐松柏，四季苍苍风月闲，人道鰲鱼今透海，南柯一梦再惊还。" & vbCrLf

        End If
        ' Trace with PillarNames(1) = 甲, PillarNames(7) = 丙 and PillarGanZhi(4) = 丙辰. The result
        ' is 丰卦, the 丙辰时 line, then 判断, the verdict and a 格 section whose verse has two lines: 27
        ' report lines in all. With PillarGanZhi(4) = 丁卯 none of the six 丙 tests match, and the
        ' report has 26 lines.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "丙" Then
            ' 丰卦 is written by this block only.
            ReportText = "丰卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then
                ReportText = ReportText & "丙子时：天滞星－游鳞出沼－抱有大志，惜乎不得其所。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
                ReportText = ReportText & "丙寅时：天滞星－蜂入花林－人极尖利，须防走入邪途。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
                ' 天恍星 covers 丙辰 and 丙午 here and also 丁酉 and 丁亥 in the 甲/丁 block. The star name
                ' alone does not identify the block.
                ReportText = ReportText & "丙辰时：天恍星－鸾凤棲梧－有高亲可配，而不得其力。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then
                ReportText = ReportText & "丙午时：天恍星－石上金花－徒有虚名，毫无实际。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then
                ' 天嚣星 is also the star for 庚辰 and 庚午 in the 甲/庚 block and for 丁丑 and 丁卯 in the 乙/丁
                ' block. Pillar, star and block are tied together only by the If that surrounds
                ' the line.
                ReportText = ReportText & "丙申时：天嚣星－浅水行船－作事辛苦，难望速效。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
                ReportText = ReportText & "丙戌时：天嚣星－衣锦骑驴－得利还乡，晚景逍遥。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命乃艺业工巧之星，学术清明之宿。孤又孤不了，俗又俗不了。患难中凶不成凶，成立处福不为福。高人钦敬，小辈妒嫌。能立纪纲，会审法度。自在处寻出不自在，欢喜处变作一场愁。兄弟有若无。亲戚不到头。件件亲手，般般自造，皆造化所致。" & vbCrLf
            ReportText = ReportText & vbCrLf & "马过山川格" & vbCrLf & "高峰千里起波涛，一片天机胆气高，云汉雁鸿双翼健，霜寒松柏一枝翘。" & vbCrLf & "营求多利多成败，培种春花转寂寥，借问前程荣达事，夕阳影里采仙桃。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "逍遥台上观明月，独步云间日上山，生来不遂平生志，终是心闲性不闲。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "棠棣花开风雨时，西墙翠竹自依依，雁行皆不东西去，一个孤鸿独自飞。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "回首江山千万里，乡关万里路迢迢，休嗟荣辱平生事，晚景风流气象高。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "休拟凤鸾新盛事，岂期风景好萧条，重栽桃李生松子，丹桂堂前长异苗。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "后园好花犹未实，槛前花蕊尚翩翩，逢羊遇虎多荣幸，日暮桑榆果子鲜。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "有意辰年龙在水，无心寅上好归山，清风明月伴幽独，猿鹤相依不等闲。" & vbCrLf
        End If
        ' The 甲/己 block writes the same 豫卦 heading. The first line alone therefore does not
        ' identify the stem pair. The verdict and the 格 title differ between the two blocks, and
        ' the hour lines differ whenever one is written.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "丁" Then
            ReportText = "豫卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
                ReportText = ReportText & "丁丑时：天滞星－浮萍雨露－得失无定，好事不长。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
                ReportText = ReportText & "丁卯时：天滞星－残菊经霜－晚年多难，幸而力尚能支。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
                ' The stars here are 天滞星, 天蛊星 and 天恍星. 天滞星 also names 丙子 and 丙寅 in the 甲/丙 block,
                ' which writes a different heading.
                ReportText = ReportText & "丁巳时：天蛊星－金瓶牡丹－目前富贵，不足为凭。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then
                ReportText = ReportText & "丁未时：天蛊星－瓮里鸣蛙－志气虽大，惜无发展之地。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
                ReportText = ReportText & "丁酉时：天恍星－空岫寻云－毫无依傍，劳而无功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
                ReportText = ReportText & "丁亥时：天恍星－池沼纳凉－所谋虽成，到底难免失败。" & vbCrLf
            End If
            ' This verdict begins 此星照命 instead of the 此命 that starts most verdicts here. Code that
            ' finds the verdict by a leading 此命 misses it. The line after 判断 is where every block
            ' puts its verdict.
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此星照命，为人眉清目秀，性格轩昂。随机制度，知高识低。分尊卑，别贵贱。只缘心高志大，因此踪迹不宁。大宽小急，紧慢不匀，忘前失后。会施为，能妆饰。历风霜，却得凶中变吉。目下恶星将出限，福临财至尽无疑。" & vbCrLf
            ReportText = ReportText & vbCrLf & "春暖莺啼格" & vbCrLf & "祖业成时东又西，绿杨影里子规啼，山空月冷猿声切，林下风高雀倦飞。" & vbCrLf & "鸿雁云边多断续，鸳鸯雨打两分离，个中生意红尘外，争奈身犹涉是非。" & vbCrLf & "根基两现成，世事两相荣，无限风光好，梅花雪里春。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "祖业纷纷东复西，绿杨枝上子规啼，今君若问荣枯事，只恐天年寿不齐。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "孤鸿始守芦花白，一雁孤飞远浦中，回首暮云千万里，半江流水一帆风。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "休嗟积岁为迍蹇，若遇空中渐避凶，意在逍遥尘世外，知龙奋发自崖中。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯惊散奔莲沼，只笑杨花舞落时，虎穴龙泉自快乐，不须鸡犬在蕃篱。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风吹一枝桃花发，高抗难留三果鲜，异样凤雏依竹下，待成羽翼向天边。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢蛇休问瑶台路，遇虎提防见鼠鸡，嗤嗤人家欢喜笑，夜深月落子规啼。" & vbCrLf

        End If
        ' The 甲/庚 and 甲/癸 blocks also write 小过. Like 大壮, 家人, 中孚 and the other two-character names
        ' below, this heading has no trailing 卦, so the first line cannot be assumed to end in 卦.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "戊" Then
            ' Trace with PillarGanZhi(4) = 戊申. The report is 小过, then 戊申时：天贵星－十月梅花－早年发达，不喜迎合他人。,
            ' then a blank line, 判断, the verdict, a blank line, 渔父收纶格 with two verse lines, and
            ' the six sections: 27 report lines.
            ReportText = "小过" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then
                ' 有才而不能发展。 is a single clause with no comma, like the 戊戌 meaning below.
                ReportText = ReportText & "戊子时：天晦星－盐车骥足－有才而不能发展。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
                ReportText = ReportText & "戊寅时：天晦星－旱井逢霖－困顿已极，自有人来扶助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
                ReportText = ReportText & "戊辰时：天淹星－衣锦夜行－根基虽好，不得其时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then
                ReportText = ReportText & "戊午时：天淹星－石上栽松－作事无根，故不能持久。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then
                ' 天贵星 also names 甲子 and 甲寅 in the 甲/甲 block. One star appears under pillars of
                ' different stems in different blocks.
                ReportText = ReportText & "戊申时：天贵星－十月梅花－早年发达，不喜迎合他人。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
                ReportText = ReportText & "戊戌时：天贵星－路入平坡－一生尽处顺境。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命慵懒之宿，昧暗之星。作事重重退悔，行坐步步踌躇。不能俯仰人，不会妆饰事。衣食自有，只宜改变。守祖则六亲无分，静坐则四肢生病。只宜过房立赘，离祖立身。性情紧慢不调，世事成败不一。从来险阻曾经过，幸得凶中有救神。" & vbCrLf
            ' 渔父收纶格 has two verse lines. This report is therefore one line shorter than one from
            ' the 甲/甲 or 甲/丁 block with the same hour-line outcome.
            ReportText = ReportText & vbCrLf & "渔父收纶格" & vbCrLf & "渔父收纶一棹轻，旌旗队仗出天城，将军塞外思朝国，游子心中过浪萍。" & vbCrLf & "生计必从他处立，运谋应是少年营，天边孤雁高飞去，花落檐前月满庭。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "人生居乐思为乐，岂为身高志欲低，若遇虎头人奋发，桑榆人遇虎生威。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "春风两雁离群队，春日莺调金缕衣，独上吴江风月冷，两重门户可相依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "过继传名禄位高，一生忠直任逍遥，边庭佐享将军福，若还守旧定萧条。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "求调琴瑟不须忧，绳上兰舟风打头，若问凤凰鸳侣辈，晚来鸥鹭尽优游。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "多是萱堂阴骘佑，龙楼凤阁集其名，有分传名必有禄，若问优游享福亨。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "花正开时争艳冶，连霄风雨又离披，丁壬年上多惆怅，休与人间作梦时。" & vbCrLf

        End If
        ' This is the second block that writes 豫卦, after 甲/丁. A verdict starting 此命福庆之曜 and the
        ' 凤宿梧桐格 title are what set it apart. Its 格 verse has three lines, so the report has 28
        ' lines with an hour line.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "己" Then
            ReportText = "豫卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then
                ReportText = ReportText & "己丑时：天章星－霜月飞云－青云得路，步步高升。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then
                ' This image is written 渇马饮泉. The 丙/戊 block writes its first character as 渴, so an
                ' exact text search for one spelling does not find the other.
                ReportText = ReportText & "己卯时：天章星－渇马饮泉－患难已过，佳境即在目前。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then
                ' The meaning names 壬 and 癸 years, but this is fixed text. Nothing in this method
                ' reads a year pillar or checks such a year.
                ReportText = ReportText & "己巳时：天曜星－涉水求鱼－壬年癸年，营谋有获。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then
                ReportText = ReportText & "己未时：天曜星－尘剑埋光－胆气英豪，惟恐怀才不遇。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then
                ReportText = ReportText & "己酉时：天微星－披云寻月－宜出远门，可遇知音之人。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then
                ReportText = ReportText & "己亥时：天微星－衰草逢春－晚景颇佳，大可发展。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命福庆之曜，祥瑞之星。安静处生出啰唣，尴尬处却有救神。巧中成拙，是处成非。亲戚浑如陌路人，外方却有知音者。夫妇瓜皮对柳树，兄弟铜盆对铁扫。难为儿女，独立担当。到头还有好收成。" & vbCrLf
            ' 凤宿梧桐格 has three verse lines. Its third line uses five-character clauses, like the
            ' third lines of the 甲/甲 and 甲/乙 blocks.
            ReportText = ReportText & vbCrLf & "凤宿梧桐格" & vbCrLf & "凤凰城上钓灵鳌，胆气曾经逐浪涛，雁过碧天离古塞，鸥游绿水长新毛。" & vbCrLf & "天开雨打枝头损，果结风吹子不牢，北畔是家南畔立，碧桃春暖遇英豪。" & vbCrLf & "遇犬功名达，逢牛志气高，限随牛马岁，身在碧云霄。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "生平怀志钓灵鳌，时值长江起怒涛，身在北家南面立，梅青松茂偃蓬蒿。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "孤鸿飞下长江去，过向潇湘伴侣无，愁向棠棣花下饮，有时长欢望京都。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "平生立志施奇策，历遍江山万里程，金马玉堂人共语，万楼凤阁也知名。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一雁飞来乔木下，松筠茂处鹤声清，梧桐枝上栖身稳，鸥鹭纷纷皆共盟。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "蝉噪柳枝斜日暮，云飞空白映霞红，一行鸥鹭草塘畔，红蓼白萍来好风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "勒马回头春色景，天山三箭出凡尘，九嶷云霭惊残梦，相唤一声催去频。" & vbCrLf

        End If
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "庚" Then
            ' The 甲/戊, 甲/庚 and 甲/癸 blocks all start with 小过, but their hour lines cannot overlap.
            ' These six start with 庚, the others with 戊 or 癸, because each block tests only
            ' pillars of its own PillarNames(7) stem.
            ReportText = "小过" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then
                ' Star names do not all begin with 天. This one is 云甫星, and others in this method
                ' include 金鹤星, 紫气星 and 名利星. A parser that expects a 天 prefix would reject valid
                ' lines.
                ReportText = ReportText & "庚子时：云甫星－云头望月－顺境将过，逆境即在前面。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
                ReportText = ReportText & "庚寅时：云甫星－雨里花开－好景不长，过眼便空。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
                ReportText = ReportText & "庚辰时：天嚣星－积土成丘－可望小康，而不能望大富。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then
                ReportText = ReportText & "庚午时：天嚣星－葫芦溪水－气量狭小，难成大事。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then
                ' 天机星 names 庚申 and 庚戌 here, and 庚辰 and 庚午 in the 乙/庚 block.
                ReportText = ReportText & "庚申时：天机星－雪天渔歌－处境清贫，逍遥快乐。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
                ReportText = ReportText & "庚戌时：天机星－径中走马－未脱险境，作事须要留心。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命作事刚柔，处心度量。劳心见早，发福来迟。要通未通，要达未达。立心不一，有始无终。外观不足，六亲无分。子宜迟，只宜螟蛉作赘，不然则庶出偏生。目前有件踌躇事，百样思量百样忧。若还谋做经营客，有名无实不成功。" & vbCrLf
            ' The 兄弟 verse has an ASCII space after the comma before its last clause. This method
            ' writes the text as it stands, so code that compares or splits that verse sees the
            ' space.
            ReportText = ReportText & vbCrLf & "花遇残春格" & vbCrLf & "女嫁男婚寡与鳏，心灵志巧性尤闲，一行鸿雁云霄外，百岁功名醉梦间。" & vbCrLf & "结子不如花开慢，偷香枉学蝶回还，若逢千里知音客，千里开尊破笑颜。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "休论女嫁男婚事，长爱幽幽出南山，快乐百年天赋分，高名隐显在人间。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "孤鸿飞向长江去，遇却潇湘伴侣无，独坐棣棠花下酌， 传杯欢饮倒冰壶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "大鴞遇犬添新翼，鸡唱逢牛各带刀，得禄水边遭贵客，提携相挈向江皋。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "孤孀鳏寡天然定，几许清名不等闲，犹有柳花扬舞絮，飞随猿鹤过重山。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "雨骤花开两堤树，自然果蒂不为牢，若见牛羊人与合，螽斯衍庆节应高。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "庚辛自虑身危险，壬癸儿童更好看，人在秋闲明月下，一声渔笛伴幽闲。" & vbCrLf

        End If
        ' The 格 verse here has three lines. All three use seven-character clauses, while the third
        ' line in the 甲/甲 and 甲/乙 blocks uses five-character clauses. Line length is not a safe
        ' way to tell the verse lines apart.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "辛" Then
            ' 大壮 is written by this block only. Trace with PillarGanZhi(4) = 辛酉: the line appended
            ' below has the star field 金  星.
            ReportText = "大壮" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
                ReportText = ReportText & "辛丑时：金凤星－鱼游春水－得意须防失意时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
                ReportText = ReportText & "辛卯时：金凤星－旱苗枯树－到处尽是逆境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
                ReportText = ReportText & "辛巳时：玉堂星－路傍秋菊－老境颇佳，不必有人提携。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then
                ReportText = ReportText & "辛未时：玉堂星－炎天种粟－目前劳苦，到后可望安乐。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
                ' The star field is 金, two ASCII spaces, then 星, as in the 辛亥 line below. A split
                ' on － still gives three parts, but the first is 辛酉时：金  星. Trimming that whole
                ' field does not remove the inner spaces.
                ReportText = ReportText & "辛酉时：金  星－狐假虎威－得有依傍，故作事顺手。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
                ' 掘藏逢金 is also the image for 己丑 in the 丙/己 block, with another star and meaning.
                ReportText = ReportText & "辛亥时：金  星－掘藏逢金－有偏财进门。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命如雀巢生凤，蚌腹剖珠。作事先难后易，只宜离祖迁居。眷属生疏，或是过房作赘。不宜守祖根株，心慈口直，于人不足。大宽小急，只为心忙。初限偏枯晚年发达。" & vbCrLf
            ReportText = ReportText & vbCrLf & "月隐云霞格" & vbCrLf & "玉蟾明处浮云黑，风入长江浪未息，生涯准备破中成，会合提防双鲤只。" & vbCrLf & "电光风烛灭还明，安得身时心未实，借问夕阳何景色，花黄三径晚香清。" & vbCrLf & "费力巴时莫怨巴，得逢标处不须誇，八九年间方起算，满庭春月照梨花。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "金钟出冶方成器，石上芝兰根脚异，凤阁龙楼去有因，前程自有人依庇。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "一个征鸿天外去，夜深独自宿芦花，优游四海成同志，晚景桑榆又起家。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "人与鼠随牛背后，腾身直到凤凰池，纵然不是王家禄，也是刘郎得意时。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "闺中宝瑟尘多积，再被南风亦未清，鸥鹭满塘风雨恶，也疑惊散不同林。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "树头花谢飘零尽，落得枝头一果成，终久运逢羊犬吉，也凭阴骘保全生。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢羊得犬承天佑，再见壬丁便可行，万里江山收揽尽，一帆风送急归程。" & vbCrLf

        End If
        ' The 格 verse has three lines again, so the report is 28 lines with an hour line and 27
        ' without.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "解卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then
                ReportText = ReportText & "壬子时：天鸾星－雪天杂草－枉费心思，毫无益处。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
                ' 寒潭下钓 recurs as an image in the 丙/癸, 丁/庚 and 丁/癸 blocks. Image text therefore
                ' cannot be used to look a pillar or a block back up.
                ReportText = ReportText & "壬寅时：天鸾星－寒潭下钓－作事劳苦，所得甚微。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
                ReportText = ReportText & "壬辰时：天印星－旱苗逢雨－虽则穷困，转机即在目前。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then
                ReportText = ReportText & "壬午时：天印星－蚕叶初黄－办事有实力，能起家立业。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then
                ' 名利星 is also the star for 乙丑 and 乙卯 in the 丙/乙 block.
                ReportText = ReportText & "壬申时：名利星－华筵点烛－处境优游，名利兼收。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
                ReportText = ReportText & "壬戌时：名利星－月照寒潭－清闲自在，衣食不愁。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命乃名利之曜，福禄之星。自成规矩，自创门庭。风中败叶，水上浮萍。三迟三早之命，当家早，劳心早，忧虑早；发禄迟，妻子迟，享福迟。命中有救神，不犯官刑。凶事不成凶，好处不见好。若要事十全，直待寿年老。" & vbCrLf
            ' The 基业 verse has a full-width 。 after its third clause, where the other clause
            ' breaks use ，. A split on 。 cuts this verse into two pieces.
            ReportText = ReportText & vbCrLf & "芳草逢春格" & vbCrLf & "春来芳草依然绿，雪里园花见枯木，亲生兄弟有如无，只为生来命孤独。" & vbCrLf & "雨里桃花风里烛，碌碌区区心未足，枝头花发两三枝，只许一枝红又绿。" & vbCrLf & "事业独撑持，成中有石皮，龙羊犬牛会，黄菊满东篱。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "陆地行舟去必难，空劳心事把门关，牵牛跨马登途远。雪路迢迢隔两山。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "空中群雁各东西，一个孤鸿独自飞，明月清风多少兴，声声牧笛动人归。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "雨里夭桃风里烛，平生到处心不足，桑榆茂处好归耕，野渡横舟莺出谷。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯水上浮，鸳傭鸯懒困何休，晚来鸥鹭纷纷去，飞向白萍红蓼洲。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花发树茂两三枝，双双伴叶销金玉，龙楼凤阁往来人，引领群仙有清福。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若遇牛羊方始闲，好骑牛背上青山，逍遥路上花如锦，月照梅花影过闲。" & vbCrLf

        End If
        ' This is the last of the three 小过 blocks and the last block for PillarNames(1) = 甲.
        ' Between them the ten 甲 blocks test every stem for PillarNames(7), so any chart whose
        ' PillarNames(1) is 甲 gets exactly one report.
        If BaziChart.PillarNames(1) = "甲" And BaziChart.PillarNames(7) = "癸" Then
            ReportText = "小过" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
                ReportText = ReportText & "癸丑时：天福星－柳花依竹－主见不定，幸得依傍。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
                ' 春兰秋菊 is also the image for 丙戌 in the 乙/丙 block and 丁未 in the 乙/丁 block, with
                ' similar but not identical meanings.
                ReportText = ReportText & "癸卯时：天福星－春兰秋菊－一生尽是佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
                ReportText = ReportText & "癸巳时：天昌星－枯木待春－艰难未过，宜静以待时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then
                ' 晚节黄花 is reused for 辛卯 in the 乙/辛 block and 癸卯 in the 戊/癸 block.
                ReportText = ReportText & "癸未时：天昌星－晚节黄花－老运享通。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
                ReportText = ReportText & "癸酉时：天贵星－池鱼脱网－灾殃已脱，转祸为福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
                ReportText = ReportText & "癸亥时：天贵星－竹杖化龙－胸多智谋，变化无穷。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命乃性禀五行之秀，福居百顺之祥。声轰震世之雷，气达刚柔之象。心性巧，机谋深。多学少成，有头无尾。般般件件劳心，口躁，伤人常招不是，心慈反成冤怨。男女多生少收，妻硬无伤。若要安闲。且待虎逰鼠穴。" & vbCrLf
            ' 白玉离尘格 has two verse lines, so this report has 27 lines with an hour line and 26
            ' without.
            ReportText = ReportText & vbCrLf & "白玉离尘格" & vbCrLf & "韶光荏苒催人老，风景萧疏落叶秋，雨复云翻天不定，风狂花嫩子稀收。" & vbCrLf & "知君多合高人意，叹我常招小辈仇，借问生平何处是，逰仙京国过杨州。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "平生立事好营成，争奈时艰历万程，渔父樵郎湖海客，逢时应遂晚年心。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天边雁阵飞双双，花谢黄昏月满庭，笑傲自知时势事，墙头修行自青青。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "江山历遍离奇遇，水口阴人去问津，富贵跨牛须得路，马牛消息有佳名。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "丹山鸾凤居山稳，一片忠心逐水滨，鸥鹭不妨重对戏，半池春水万家春。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "一花五蕊孰芬芳，墙外斜枝分外香，最是后园桃李异，玉堂金马可承当。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "知君能向旌旗下，看此龙蛇即日行，回首故乡千万里，梦魂流水到宸京。" & vbCrLf

        End If

        ' From here PillarNames(1) is 乙. The second stem runs 甲 to 癸 in the same order as above;
        ' this order only helps reading, since at most one block can match.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "甲" Then
            ReportText = "益卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then
                ' These six tests use the same literals as the 甲/甲 block, since both match
                ' PillarNames(7) = 甲. The star, image and meaning text differ, so changing a line
                ' in one block leaves the other unchanged.
                ReportText = ReportText & "甲子时：禄存星－大旱甘雨－历经患难，自有生机可得。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
                ReportText = ReportText & "甲寅时：禄存星－猛虎出林－威力足以制人。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
                ReportText = ReportText & "甲辰时：天贼星－竿头掛帆－竭力经营，幸有扶助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then
                ReportText = ReportText & "甲午时：天贼星－松柏经霜－立志坚定，虽遇灾而无害。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then
                ReportText = ReportText & "甲申时：天轸星－黄钟应律－得时而动，无往不利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
                ReportText = ReportText & "甲戌时：天轸星－霖雨栽松－根基颇厚，且得祖宗福庇。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命运限颠倒，事业艰难。幼年虽曰规模，亦费经营。万般制度，三思进退。百种萦回，宗族抛离。资财聚散，凶中变吉。笑里成忧，远友有知音，亲识恰如仇。或向阴骘门中，立个家计，别处寻个出头。男子难招，女子为吉。" & vbCrLf
            ' 竹间疎梅格 has two verse lines: 27 report lines with an hour line, 26 without.
            ReportText = ReportText & vbCrLf & "竹间疎梅格" & vbCrLf & "日月分明阳与阴，一身孤节禀高贞，求名获利初难过，跨马逢牛复见亨。" & vbCrLf & "一箭自从坤地发，百花尽向午时馨，知君若是红尘客，争奈崎岖未可行。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "几年驻足望仙家，回首蓝关事可嗟，立志奋拳千万里，桑榆茂对耀红霞。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "寒塞雁飞三只去，孤鸿独泪一声遥，秋空澄澈无尘点，枫落吴江满野桥。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "运限便行虎尾足，见羊此日始开颜，向前猿兔多财帛，犬吠鸡鸣不等闲。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "金鸟鸣处蟾蜍黑，云散长空心默默，万点星光照远山，几多鸥鹭横塘立。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "雁行历历舞西风，唤起行人归兴浓，枝上三花能结果，晚来一果在空中。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇犬逢蛇人自笑，君还知怪若疑猜，随机应变无深祸，骑马芝山福自来。" & vbCrLf

        End If
        ' The 丁/乙 block uses the same 格 title, 雁过潇湘格, but with different verses, so the title line
        ' does not identify the block either. The hour lines here repeat the image and meaning
        ' text of the 丁/乙 block under different star names; editing one set leaves the other
        ' unchanged.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "乙" Then
            ' Trace with PillarGanZhi(4) = 乙酉: 乙酉时：紫宸星－神剑化龙－穷极则变，终有飞腾之日。 is appended. The 丁/乙
            ' block writes the same image and meaning for 乙酉, under 天役星.
            ReportText = "巽卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
                ReportText = ReportText & "乙丑时：天虫星－败荷逢雨－穷困之时，偏有人来算计。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
                ReportText = ReportText & "乙卯时：天虫星－浮萍增水－一生飘泊无定踪。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
                ReportText = ReportText & "乙巳时：天毒星－斜阳天霁－暮年交运，来日无多。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then
                ' 晚年偏多忧患。 is one clause, with no comma to split on.
                ReportText = ReportText & "乙未时：天毒星－蜡草叠霜－晚年偏多忧患。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
                ReportText = ReportText & "乙酉时：紫宸星－神剑化龙－穷极则变，终有飞腾之日。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
                ReportText = ReportText & "乙亥时：紫宸星－珠玉藏泥－怀才不遇，不如安分。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命淹延退悔，自在安闲之境。我要行，他要住。我要来，他要去。百物不顺，百事进退。多学少成，作事虎头蛇尾。不求人，不倸人。凶不凶，吉不吉。" & vbCrLf
            ' 雁过潇湘格 has three verse lines here and two in the 丁/乙 block. The two reports that
            ' share this title therefore differ in length by one line.
            ReportText = ReportText & vbCrLf & "雁过潇湘格" & vbCrLf & "失意须逢得意时，平生贞节与松齐，碧云过晚归原洞，绿柳逢春发旧枝。" & vbCrLf & "秋水雁飞双影淡，沙堤鸳戏只影稀，雷声惊动龙蛇处，雨露牛羊别有期。" & vbCrLf & "平生性格清如水，春暖鸳鸯戏碧波，晚景黄金量斗斛，梅花月下奏笙歌。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "遇贵相逢方得路，平生刚直与天齐，若逢龙虎知音者，遇犬逢羊为品题。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "历过空中声呖呖，远遗形影在沙堤，翱翔四海迷踪迹，走马江边草自萋。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "休辞路远登千尽，力倦犹扳万丈枝，须持双骑龙虎榜，牛羊相逐上天梯。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "幸有鸳鸯成伴侣，那知心性少和同，草塘鸥鹭成行立，不怕严霜与恶风。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "狂风骤雨草萋萋，花放枝头两果宜，留得一枝开最晚，隔墙红杏近梅肥。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "长安路上难寻客，可惜春残酒未终，回首夕阳云叆叇，一声孤雁唤西风。" & vbCrLf

        End If
        ' The 格 verse has two lines, so the 乙/丙 report has 27 lines with an hour line. The heading
        ' 家人 has no 卦 suffix.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "丙" Then
            ' Trace with PillarGanZhi(4) = 丙午. The report is 家人, then 丙午时：天礼星－篱菊逢秋－老当益壮。, then the
            ' blank line and 判断.
            ReportText = "家人" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then
                ' 高楼望月－可得圆满之结果。 is repeated for 壬辰 in the 丁/壬 block. The 丙/癸 block pairs 高楼望月 with
                ' 可望圆满之结果。, which differs by one character.
                ReportText = ReportText & "丙子时：天佑星－高楼望月－可得圆满之结果。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
                ReportText = ReportText & "丙寅时：天佑星－蜂房结蜜－事事顺手，处处得利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
                ReportText = ReportText & "丙辰时：天礼星－马嘶杨柳－得时而兴，大展厥长。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then
                ReportText = ReportText & "丙午时：天礼星－篱菊逢秋－老当益壮。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then
                ReportText = ReportText & "丙申时：天禅星－飞萤放火－力虽薄弱，亦能奋发有为。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
                ' The meaning 一生都是佳境。 is close to the 甲/癸 text 一生尽是佳境。 but not equal to it.
                ReportText = ReportText & "丙戌时：天禅星－春兰秋菊－一生都是佳境。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命凤出鸡巢，龙生蛇腹。性紧多谋，心怀不足，作事进退踌躇。自在中生出辛苦，安静中道出是非。尽心竭力，做事无成。如花开逢夜雨，月皎被行云。却为陪钱，不知省用。强施设，硬追陪。如草堂下挂珠簾，只图好看，不知度量。" & vbCrLf
            ReportText = ReportText & vbCrLf & "日月同明格" & vbCrLf & "交辉日月两间明，事业迁回不见成，活计鼠头多暗耗，生涯虎口有光荣。" & vbCrLf & "初年月向云中隐，末限花从锦上生，借问蟠桃成几个，一枝风送五更灯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "日月交光不并明，一身孤节最高清，逢牛遇犬朝天阙，晚把旌麾拥一门。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁势奋飞幽远去，独向瀟湘伴侣无，好问海棠花下景，遇时长啸望京都。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "有日遇羊须上马，荣华富贵必双全，掀天揭地成功日，一炷清香谢上天。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯交颈处，几多鸥鹭入萍蕪，金珠宝玉荣宗祖，留得高明在帝都。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春至满堂桃李树，何须园后问青黄，腰金衣紫绳继立，几许圭璋袭御裳。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "蛟龙变化江湖上，虎跳重关山下归，闷把酒杯消日月，山林深处可相依。" & vbCrLf

        End If
        ' The 乙/己 block writes the same heading, 观卦. Their verdicts start 此命乃虚名之星 here and 此命凿山开路
        ' there.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "丁" Then
            ReportText = "观卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
                ReportText = ReportText & "丁丑时：天嚣星－深潭下钓－竭力营求，终必有获。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
                ' 衰草逢春 is also the 甲/己 block's image for 己亥.
                ReportText = ReportText & "丁卯时：天嚣星－衰草逢春－困顿已久，大有转机。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
                ReportText = ReportText & "丁巳时：天禄星－萤火草腐－虽无大志，亦足自豪。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then
                ReportText = ReportText & "丁未时：天禄星－春兰秋菊－早年晚年，作事皆极顺手。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
                ReportText = ReportText & "丁酉时：天孤星－深谷樵薪－努力前进，获利无穷。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
                ReportText = ReportText & "丁亥时：天孤星－鼠入仓库－一生衣食无优。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命乃虚名之星，不显之宿。孤独自在，无现成福。祖财难靠，亲戚无情。知心者少，我知者多，却得天禄作主。险处不险，凶处不凶。用心多，历事少。身闲心未闲，财多福便少。清净是家风，方可到年老。" & vbCrLf
            ' 鱼游清波格 has three verse lines, the third in five-character clauses. The report has 28
            ' lines with an hour line and 27 without.
            ReportText = ReportText & vbCrLf & "鱼游清波格" & vbCrLf & "尔亲非我我非亲，家外成家隔故人，兴废尽皆前分定，利名须是逐时新。" & vbCrLf & "风搏鹰鹘惊鸿雁，水冷鸳鸯接锦鳞，借问花开结子否，禁烟天气柳梢春。" & vbCrLf & "根基牢把捉，冰炭是亲情，得逢水边客，回时松子青。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "有家生我我非亲，家外营家有故人，兴事几多须自觉，利名分付得终身。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁行飞过别峰头，字字同鸦不共秋，红蓼白萍迷两岸，一声渔笛韻清幽。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "得时骑马如逢虎，扁舟直接故人来，鹏飞霄汉云程远，衣紫腰金近上台。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "姻缘长短皆前定，月缺花残听子规，鸥鹭草塘排立处，晚来江上有相依。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "杏花枝上无佳果，杨柳枝头结异桃，墙外一丛修竹老，侵天高节撼风涛。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "借问花残莺老日，承鸾跨鹤上青天，南柯一梦空回首，三径优游且莫言。" & vbCrLf

        End If
        ' The 乙/癸 block writes the same heading, 渐卦. This block's 格 verse has three lines, while
        ' that block's has two, so their section line numbers differ by one.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "戊" Then
            ' Trace with PillarGanZhi(4) = 戊午: 戊午时：天震星－腐草为萤－小小聪明，致一无所用。 is appended. The 戊/己 block
            ' uses 腐草为萤 for 己未 with a different meaning.
            ReportText = "渐卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then
                ReportText = ReportText & "戊子时：天休星－冻鳞出水－进退两难，有才而无用。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
                ReportText = ReportText & "戊寅时：天休星－走马花街－本领虽高，作事还须谨慎。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
                ReportText = ReportText & "戊辰时：天震星－桔莲得露－子不得力，所以有福难享。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then
                ReportText = ReportText & "戊午时：天震星－腐草为萤－小小聪明，致一无所用。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then
                ReportText = ReportText & "戊申时：天权星－沙地栽葵－所作事业，难望发达。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
                ReportText = ReportText & "戊戌时：天权星－荷叶浮露－立志不坚，金钱到手辄尽。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命比仙女耕田，王乔汲水。安闲处生出辛苦，享福处不得优游。虽是为人慷慨，见识高明。未免巴巴成三四处规模，区区立一两番家计。般般亲费力，件件自当心。有子不得力，有福享难图。性直无私，每向恩中招怨。" & vbCrLf
            ReportText = ReportText & vbCrLf & "雀立松林格" & vbCrLf & "生身出处雀离巢，飞向青松立树梢，学问不求终是去，箕裘重整未为抛。" & vbCrLf & "云迷雁阵飞难续，雨打鸳鸯颈不交，骨肉亲情难共处，艰辛尽是命中招。" & vbCrLf & "栽花种果待时来，待到斜阳月上台，初事莫嫌成又破，田园花木喜重开。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "松青柳绿鹤离巢，飞近青云透碧霄，何事尚淹尘土厄，盖缘枝叶未相抛。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "二雁空中嘹呖过，要争先后不和同，失群失友江山外，吴越平分一夜风。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "卓立河边猪遇犬，此时平地上云梯，兼金美玉桑榆景，自有高人为品题。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸥鹭逍遥游沼内，月明鸳侣竟如何，相逢千里人情好，闺阁深沉兴更多。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "几朵花开逢夜雨，秋深能得果应佳，龙门有客传消息，抚字观风闾里跨。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "如逢龙虎相争日，才成心事遇知音，舟回远浦飞帆急，珠失之时不易寻。" & vbCrLf

        End If
        ' This block shares the 观卦 heading with 乙/丁. It has the only four-line 格 verse in the
        ' method, so its report is the longest by line count: 29 lines with an hour line, 28
        ' without.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "己" Then
            ReportText = "观卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then
                ' Trace with PillarGanZhi(4) = 己丑: 己丑时：天柱星－浪里乘槎－遇事须防危险。 is appended. The 丁/丙 block
                ' uses 浪里乘槎 for 丙子 with another star and meaning.
                ReportText = ReportText & "己丑时：天柱星－浪里乘槎－遇事须防危险。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then
                ReportText = ReportText & "己卯时：天柱星－风前点烛－得意时防有不测。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then
                ReportText = ReportText & "己巳时：天朽星－乘船渡海－患难之中，有人扶助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then
                ReportText = ReportText & "己未时：天朽星－月照寒潭－困苦之时，得遇救星。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then
                ReportText = ReportText & "己酉时：天泥星－尘镜生辉－患难已过，后福无量。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then
                ' 病龙行雨 is also the 甲/乙 block's image for 乙卯.
                ReportText = ReportText & "己亥时：天泥星－病龙行雨－逢凶化吉，事事顺手。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命凿山开路，掘井汲泉，用尽功夫心力。会施为，能摆布，知轻重，别贤愚。虽则智量深沉，奈何运限驳杂。蜈蚣会走，不如蜓蚰。身如不系舟，命如初生月。莫恨所为多进退，只因时节未相逢。" & vbCrLf
            ReportText = ReportText & vbCrLf & "篱外海棠格" & vbCrLf & "重台仰望碧云高，风捲长江起浪涛，若问平生名利遂，奈何中限是非招。" & vbCrLf & "潇湘夜雨花零落，楚岫寒风雁阵高，待得一阳回复卦，不坚牢处也坚牢。" & vbCrLf & "性直禀于天，轻轻出自然，雁分飞别浦，琴抱换朱弦。" & vbCrLf & "亲祖原无分，他人却有缘，利名重併立，碧沼结双莲。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "重台遥望九天高，风捲长江起怒涛，鵾化鹏飞千万里，龙楼凤阁自英豪。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁过关山去路远，孤飞别宿有谁知，虽然吴越知音少，飞到衡阳是尽期。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "平生荣辱曾经过，马畔龙边志气高，若得功名南埴好，不坚牢处也坚牢。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳侣池中交颈处，提防风雨骤相惊，云开千里看明月，簾外榴花照眼明。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "二果交枝一果结，与君实说一枝牢，阴功久积于门盛，官显身荣势渐高。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "君身若见牛骑马，渺渺茫茫路更遥，猿鹤往来相对舞，一声笛韵徹云霄。" & vbCrLf

        End If
        ' The heading 中孚 has no 卦 suffix. The 格 verse has three lines, so the report has 28 lines
        ' with an hour line.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "中孚" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then
                ' Three meanings in this block name stem years (丙丁, 甲乙 and 壬癸). They are plain
                ' text; the method computes and compares no year.
                ReportText = ReportText & "庚子时：天福星－红炉灼酒－丙丁之年，有好人相逢。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
                ReportText = ReportText & "庚寅时：天福星－桔树逢春－甲乙之年，脱厄运，交好运。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
                ReportText = ReportText & "庚辰时：天机星－淘沙取金－壬癸之年，可望获利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then
                ReportText = ReportText & "庚午时：天机星－开簾望月－有机可图，惜时犹未至。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then
                ReportText = ReportText & "庚申时：天舌星－饥鸟投林－早年穷困，晚年后优游自得。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
                ReportText = ReportText & "庚戌时：天舌星－春日花开－早年便能发达。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命金玉光彩之星，福禄慈祥之宿。节驱驾，能担当。假小心，喝大采。勤烧香。懒念佛。有救人之心，无伤人之意。要使大钱，能喫大饭。逃难处寻得一路，省力处却受淹留。般般费力，件件劳心。小辈无情，大人见喜。" & vbCrLf
            ReportText = ReportText & vbCrLf & "邂逅金门格" & vbCrLf & "一心欲渡两重山，怎奈身心未许闲，事若孤舟横渡口，财如明月隐云间。" & vbCrLf & "殷勤作事翻成梦，邂逅红尘却不难，待得天宫阳脉转，金门待诏入朝班。" & vbCrLf & "卓有刚柔性，机谋出众人，朱颜多进退，白发好精神。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "玉殿金门到不难，来时终是两重山，谁知情好逍遥外，怎奈身闲事不闲。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁势远飞三只去，孤鸿独自守寒阊，谁知却是江南客，时有梅花扑鼻香。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "谁识资财盈白首，功名知是晚来成，桑榆多少间田地，回首江山万里程。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯同宿处，蘋白芦黄映蓼红，晚来江上多鸥鹭，犹畏悠悠雨共风。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风摆花枝都谢了，晚来一果结枝头，东风桃李纷纷盛，车马盈门傲五侯。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "身荣若见牛牵马，凄楚江枫正好归，人生如梦须知觉，月落青霄隐翠微。" & vbCrLf

        End If
        ' The 格 verse has three lines, giving 28 lines with an hour line. The heading is the
        ' two-character 小畜.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "辛" Then
            ' 小畜 appears only here. Trace with PillarGanZhi(4) = 辛巳: 辛巳时：天贵星－破屋重修－得人扶助，故能重兴家业。 is
            ' appended. 破屋重修 is also the 戊/癸 block's image for 癸亥.
            ReportText = "小畜" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
                ReportText = ReportText & "辛丑时：天恍星－狼餐虎食－一生衣食，吃著不尽。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
                ReportText = ReportText & "辛卯时：天恍星－晚节黄花－成家立业，晚景优游。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
                ReportText = ReportText & "辛巳时：天贵星－破屋重修－得人扶助，故能重兴家业。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then
                ReportText = ReportText & "辛未时：天贵星－破扇秋残－晚年有厄运，幸而无害。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
                ReportText = ReportText & "辛酉时：天梁星－石上燃灯－作事但有虚名，毫无实际。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
                ReportText = ReportText & "辛亥时：天梁星－雪中梅绽－大难之中，忽有奇遇。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命为人有调度，有机谋。胸襟洒落，气宇高明。生来磨难，曾经霜雪。遇贵有如不遇，有亲却似无亲。懒悔中多头少尾，进退处有始无终。夫妻大宜因亲致亲，子息只宜失一得一。生涯不宜守旧，活计只宜靠新。兄弟难和，父母有损。只因口直少包容，常被小人招嫉妒。" & vbCrLf
            ReportText = ReportText & vbCrLf & "海底明珠格" & vbCrLf & "明珠海底隐寒光，用意劳心反见伤，孤雁随风多渺漠，双鸳戏水见苍茫。" & vbCrLf & "磁基旧处身难靠，饮食新时富必康，借问百年何事业，枝头鲜果结成双。" & vbCrLf & "七奸八狡忒多阻，画饼虚花未疗饥，待到双鸳重羽翼，碧桃花下出灵芝。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "明珠海底起寒光，用意功名别有方，遇犬逢蛇难协志，两重峰路渐荣昌。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁过关山迷远岸，孤飞湘浦寒江阔，水寒夜静无人至，独宿芦花烟漠漠。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "田中苗稼虽然立，景内荣身必自高，若向重山营活计，虚名厚禄自滔滔。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "丹凤鸣时鸿雁去，双飞冷雾起沧浪，西轩花落多风雨，直待晚来兰自香。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "劳心事业熊罢梦，临行分咐一双双，堂前喜见朱衣客，月映桑榆桂子香。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "人生落得几欢娱，到处身心不自知，正好南窗相寄傲，一声鸡唱送归途。" & vbCrLf

        End If
        ' Trace with PillarNames(1) = 乙, PillarNames(7) = 壬 and PillarGanZhi(4) = 壬申. The result
        ' is 涣卦, the 壬申时 line, then 判断, the verdict and 雁渡长沙格 with two verse lines: 27 report
        ' lines.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "壬" Then
            ' 涣卦 is written by this block only.
            ReportText = "涣卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then
                ReportText = ReportText & "壬子时：天瓜星－磨前走马－作事不能欲速，防有后患。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
                ReportText = ReportText & "壬寅时：天瓜星－大船过海－度量宽洪，前程远大。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
                ReportText = ReportText & "壬辰时：天侔星－种草生芽－所作事业甚小，故无大望。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then
                ReportText = ReportText & "壬午时：天侔星－临水求鱼－欲有营求，须当壬癸之年。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then
                ReportText = ReportText & "壬申时：天极星－群莺扑蝶－一生得享艳福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
                ReportText = ReportText & "壬戌时：天极星－鸣琴柳阴－一生逍遥自在。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命纲纪权衡之宿，人若逢之，有开创基业之功，靠祖成身之福。刚柔两济，凶吉同门。性硬气高，心慈口毒。开眉变皱眉，现成变不足。只因不耐俯仰时人，以致几番拗曲作直。若是知命耐烦，自然衣食丰足。" & vbCrLf
            ' 雁渡长沙格 has two verse lines, one fewer than the 乙/辛 block above, so the section lines
            ' of the two reports sit one apart.
            ReportText = ReportText & vbCrLf & "雁渡长沙格" & vbCrLf & "密云不雨空雷震，闪电光辉顷刻时，江阔雁飞离古塞，岁寒松柏挺苍枝。" & vbCrLf & "三纲有分离南北，九族无情合是非，满树花开留一果，趁龙骑马上天梯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "密云不雨空庭暗，闪电分光震有威，山口有人施一箭，江山磨节可相依。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁鸿飞度远山急，月照寒潭绿水湄，独宿白萍红蓼岸，关山雪积泪声悲。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "回头消息早先知，缘是牛羊事可期，月出东山红日落，贵人提挈上瑶池。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯飞入碧潭清，月到中宵决定明，中路贵人若举手，绿波深处定亏盈。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "方信枝头生一果，岂知一果水中灾，全凭阴骘生慈念，终久麒麟入梦来。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "正虑一年辛至己，酒赊月满事伤悲，风帆高挂遥遥去，永夜更阑听子规。" & vbCrLf

        End If
        ' This is the second block that writes 渐卦, after 乙/戊. Its verdict starts 此命常招殴气是非.
        If BaziChart.PillarNames(1) = "乙" And BaziChart.PillarNames(7) = "癸" Then
            ReportText = "渐卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
                ReportText = ReportText & "癸丑时：天吉星－流莺迁木－出门得利，步步高升。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
                ReportText = ReportText & "癸卯时：天吉星－雪里梅花－根基独厚，故遇难而无害。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
                ReportText = ReportText & "癸巳时：天折星－蟾宫玉兔－有名无实，枉费辛苦。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then
                ReportText = ReportText & "癸未时：天折星－沙里淘金－竭力营谋，所得无几。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
                ReportText = ReportText & "癸酉时：天况星－刻舟求剑－执一不化，故动辄失败。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
                ReportText = ReportText & "癸亥时：天况星－宝舟游浪－得意之时，须防危险。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命常招殴气是非，心慈口直，事不藏机。不受人触，不吃人亏。所谓作事迂回，钱财东来西去。妻子宜迟，先男后女。多学少成，空有千方百计。" & vbCrLf
            ' 松柏同荣格 has two verse lines: 27 report lines with an hour line.
            ReportText = ReportText & vbCrLf & "松柏同荣格" & vbCrLf & "平生离祖更翻复，耐尽炎凉比松竹，雁行中道早分离，鸳侣初年忧断续。" & vbCrLf & "月到中天云雾开，移将花影上楼台，只因几阵东风起，吹落神仙鹤驾来。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "终身远近多翻复，独奋刚强若松竹，成败只因前是非，荣华到此多荣禄。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "鸿雁呖嘹无奈何，如同霜积失阳和，虽然各自分南北，红蓼白萍数更多。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "英雄志量争先手，三箭天山功业殊，万里江山收览尽，几多梅插架前书。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "若说洞房终久事，只是初时暂和睦，谁知自己在终年，几度忧心添不足。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "雨馀花发正晴和，夜半风狂折嫩荷，一树小花同是叶，课程须是果无多。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "去处且防申酉上，丙丁时节起闲非，只因林郁幽闲处，随分携竿上钓矶。" & vbCrLf

        End If

        ' From here PillarNames(1) is 丙. From this block to the last, every 格 verse has two lines,
        ' so each report from here on has 27 lines with an hour line and 26 without.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "甲" Then
            ' 噬嗑 has no 卦 suffix. Trace with PillarGanZhi(4) = 甲辰: 甲辰时：天林星－落花遇水－飘泊无定，自寻快乐。 is
            ' appended.
            ReportText = "噬嗑" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then
                ReportText = ReportText & "甲子时：天恩星－游鱼出网－幸遇救星，故能脱险。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
                ' 飞萤放火 recurs in the 乙/丙 block for 丙申, with another star and meaning.
                ReportText = ReportText & "甲寅时：天恩星－飞萤放火－根基虽薄，亦能成家立业。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
                ReportText = ReportText & "甲辰时：天林星－落花遇水－飘泊无定，自寻快乐。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then
                ReportText = ReportText & "甲午时：天林星－水深鱼乐－逍遥自在，后福无量。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then
                ReportText = ReportText & "甲申时：天枢星－秋蝉鸣柳－一生劳碌，作事无成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
                ReportText = ReportText & "甲戌时：天枢星－春草眠牛－早岁安闲，来日大难。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命风云际会之星，君臣和好之宿。所憎邪佞，会解凶灾。作事不肯缩头，能会摆布。平生事业，如同燕子营巢。一世亲情，好似小儿藏面。身心不足，两足常忙。易荣枯，多翻复。伤妻害子，破祖成家之命也。" & vbCrLf
            ReportText = ReportText & vbCrLf & "盖水双莲格" & vbCrLf & "赤脚望前命可知，莲花出水不沾泥，变更世事生涯好，劳役身心事业迟。" & vbCrLf & "鸿雁断云成聚散，鸳鸯交颈见分离，君还欲问平生事，好向云间借月梯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "天然成就安闲福，得禄成名东复西，凤阁龙楼人事好，休疑晦滞自凄凄。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风送鸿雁自飞云，偏宜最早得高风，终须振作声名远，棠棣芬芳到日红。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "一身践履何时立，立向云程自有梯，得禄江滨身价阔，高人青白自提携。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "方摆鸳鸯同戏水，岂期一只早分离，草塘鸥鹭纷纭立，日暮桑榆不用悲。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "庭畔春花结一果，清阴修行长龙孙，两年朱紫盈门户，一炷天香谢圣恩。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "时值运逢相合处，乘牛骑马上青天，知音正好同谋用，别调风吹问钓船。" & vbCrLf

        End If
        ' The hour tests here use yin pillars 乙丑 to 乙亥. As in every block, a chart whose
        ' PillarGanZhi(4) starts with a stem other than PillarNames(7) gets no hour line.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "乙" Then
            ReportText = "鼎卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
                ReportText = ReportText & "乙丑时：名利星－春燕归巢－克勤克俭，子孙满堂。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
                ReportText = ReportText & "乙卯时：名利星－丰年饷粟－丰衣足食，无忧无虑。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
                ReportText = ReportText & "乙巳时：调舒星－炎天破扇－虽无大财，亦有得意之日。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then
                ReportText = ReportText & "乙未时：调舒星－雨里琼花－虽有患难，毫无损伤。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
                ReportText = ReportText & "乙酉时：凤阁星－隐星落云－大器晚成，目前尚非其时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
                ReportText = ReportText & "乙亥时：凤阁星－夏柳鸣蝉－根基浅薄，幸而尚有依傍。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命玉润金辉，人皆仰慕。可谓钟鼎之器，栋梁之材。只嫌退神童，故好事迂回。反复处劳而无功，辛苦处做事不实。吁嗟乎，好事从来不十全。彩云易散，琉璃易碎。本是轩昂头角，奈何运限未通。行得龙吟，忽然豹变。" & vbCrLf
            ReportText = ReportText & vbCrLf & "雀宿深林格" & vbCrLf & "先发寒林不及时，尘埃拂落上云梯，雁横秋水离关塞，雀宿深林托稳枝。" & vbCrLf & "记得东华分造化，何愁万事不光辉，生涯若问何方好，风送花香细点衣。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "迟日皇都春正丽，持身须到凤凰池，假如不是腰金客，也得天边好爵縻。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "塞边四雁齐声起，两两三三各自飞，惟有孤鸿千万里，悠然足食在渔矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "几回游赏花间至，不若发弓一寸机，到底必荣天禄马，根基桃李两相宜。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "缘份犹如三岛鹤，虎龙在洞守崖前，鸳鸯不如鸥和鹭，燕语莺啼晚更暄。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "槛外一枝花两朵，其间一果在中存，早培旱地栽新竹，石畔幽兰长异芬。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢犬提防沉醉后，晨鸡却向水中啼，多宜谨省当年梦，莫问江边第一枝。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 丙申. The report is 离卦, then 丙申时：天官星－秋月芙蓉－壮年以后，渐入佳境。, then 判断
        ' and 虎困松林格: 27 report lines. 离卦 appears in no other block.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "离卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then
                ReportText = ReportText & "丙子时：紫气星－稔岁仓箱－生长富贵之家，无忧无虑。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
                ReportText = ReportText & "丙寅时：紫气星－酒阑对月－壮年得意，晚年逍遥无事。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
                ReportText = ReportText & "丙辰时：天瑞星－宝船入海－得志之后，防有患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then
                ' 秋堤杨柳 is the image for 丙午 here and for 庚辰 in the 丙/庚 block, with different
                ' meanings.
                ReportText = ReportText & "丙午时：天瑞星－秋堤杨柳－晚年境况，有潇条之象。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then
                ReportText = ReportText & "丙申时：天官星－秋月芙蓉－壮年以后，渐入佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
                ReportText = ReportText & "丙戌时：天官星－雪里寻梅－苦中得乐。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命乃官禄之宿，功名之星。自合身荣位显，奈何限晦迟迟。会施为，懒俯仰。于人不足，好事多磨。恩人反作仇冤，亲者如同陌路。三不足，三不办。科名不足，家园不足，儿女不足。等闲莫怨劳心早，上山须有下山时。" & vbCrLf
            ' The 子息 verse has a full-width space (U+3000) between its third and fourth clauses,
            ' where the other verses have ，. A split on ， gives three pieces here instead of four.
            ReportText = ReportText & vbCrLf & "虎困松林格" & vbCrLf & "生身好似种垂杨，待得杨成柳不长，雁过碧霄云阻隔，菊开寒露晚馨香。" & vbCrLf & "山寒虎困终须醒，地冷花开子见伤，一旦飘然乘兴去，看他衣锦再还乡。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "越阴貔貅声价别，重重天禄谢皇恩，知音身荐天山外，笑傲翱翔待玉宸。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁字分飞寒塞远，湖畔呢喃伴侣无，孤鸿斜落彩霞外，独棹扁舟过五湖。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "持弓挟矢非吾事，日近清光渐有声，若问逢候前路阔，西持麾节向重城。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "莺燕纷纷未趁心，鸳鸯分散再寻盟，晚来桃李成阴处，竹内梅花分外荣。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两花两果晚来成，朱紫堂前戏彩荣，芝桂森森兰玉盛　如逢牛虎更峥嵘。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇虎乘舟自可疑，此时平地是灾危，如龙识势知机早，高挂风帆趁对飞。" & vbCrLf

        End If
        ' The 丙/己 block writes the same heading, 晋卦. Their verdicts start 此命近贵 here and 此命半虚半实
        ' there.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "丁" Then
            ' Trace with PillarGanZhi(4) = 丁卯: 丁卯时：天魁星－顺水行舟－所作之事，毫无阻碍。 is appended. The 戊/己 block
            ' uses 顺水行舟 for 己卯 with another meaning.
            ReportText = "晋卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
                ReportText = ReportText & "丁丑时：天魁星－雪中舟影－事业能成，辛苦异常。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
                ReportText = ReportText & "丁卯时：天魁星－顺水行舟－所作之事，毫无阻碍。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
                ' 路入平坡 is also the 甲/戊 block's image for 戊戌.
                ReportText = ReportText & "丁巳时：天罡星－路入平坡－一生安稳，毫无危险。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then
                ReportText = ReportText & "丁未时：天罡星－竹盖行舟－图名图利，难望速效。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
                ReportText = ReportText & "丁酉时：天英星－杨柳著霜－作事不定，动多患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
                ReportText = ReportText & "丁亥时：天英星－穴中取兽－处处束缚有力，两无用处。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命近贵，有沾濡雨露之恩，外遇会际风云之象。怎奈五行驳杂，变成萧索。家风中限，迂回蹉跎。事业要清闲，未得清闲。图名利，反失名利，还了许多业债，受了多少风霜。有话不藏机，有事不忍耐。巧中藏拙，是处成非。平生财帛，成似风云。去如海水，好是千叶桃花。秀而不实，外视有馀，内常不足。生涯成败虚名禄，好似杨花比木瓜。" & vbCrLf
            ReportText = ReportText & vbCrLf & "燕争莺巢格" & vbCrLf & "平生注定马头荣，事业区区不易成，西畔是家东畔立，南园种柳北园兴。" & vbCrLf & "鹤随鸾阵三春早，燕夺莺巢两处成，借问此身何处定，碧云流水月当庭。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "祖计生涯事苦辛，谁知时势又重新，要知别路谋终始，莫信疏狂误此身。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "棠棣芬芳不遇时，雁行三两各分飞，一身万里遨游遍，方许陈刘得所依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "平生再见事头萦，怪笑迢迢几去程，若遇知音歌一曲，擎天立地振家声。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "姻缘好笑鸳鸯侣，纵得成双有似无，且安命分随机会，久后荣昌福不孤。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风绽花枝三四朵，严霜一果最秋深，半黄半紫墙头外，流水落花何处寻。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "正好骑牛并走马，岂知犬吠一场空，浪平风息知舟稳，宜向山林深处通。" & vbCrLf

        End If
        ' This heading is 旅卦. The 丙/癸 block's heading also contains 旅卦, so a check for that text
        ' alone would match both.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "戊" Then
            ReportText = "旅卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then
                ReportText = ReportText & "戊子时：天禄星－开樽自酌－调度有方，自得其乐。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
                ReportText = ReportText & "戊寅时：天禄星－雪天望月－家虽贫寒，自得清闲之福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
                ReportText = ReportText & "戊辰时：天财星－渴马饮泉－困顿已极，忽逢佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then
                ReportText = ReportText & "戊午时：天财星－炎天种粟－目前劳苦，日后不虞穷乏。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then
                ReportText = ReportText & "戊申时：天焕星－大暑得霜－盛极之时，小有风波。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
                ReportText = ReportText & "戊戌时：天焕星－黄花晚节－操守坚固，晚景优游。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命一团和气，满面春风。逢人有兄弟之情，作事有风云之志。量长较短，识重知轻。善斟酌，会调停。险难中能区解，辛勤处会经营。性急心慈，心无狠毒。草屋下要设琴棋书画，布衣上要带金玉犀环。一生只要安排好，怎奈多晦滞。只要坚心牢守命，自然春至百花香。" & vbCrLf
            ReportText = ReportText & vbCrLf & "雁逐鸾飞格" & vbCrLf & "重山高耸出云端，枫雁高飞逐凤鸾，莫怨黄金尘土得，才逢青眼贵豪看。" & vbCrLf & "平生志气如松柏，品性孤高傲岁寒，借问花开成实处，一枝春色满栏杆。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "生来清节如松竹，品志凌云耐岁寒，久后黄金须满屋，百年高处静中看。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "云拥重山雁声庇，孤鸿独自住菰蒲，庭前漫长青青竹，塞外风高一字无。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "何忧自少成中破，及至中年破复成，有禄有财还晚景，无忧无虑乐升平。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "翠竹碧梧鸾凤立，几多春色绕阑干，野花芳草盈庭槛，却逐蓝舆出远山。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "枝头二果夭桃艳，雨霁风和一果宜，惟是孤高举不得，逢羊遇犬梦天墀。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "道险马前君不信，若逢猪尾也须防，此时鹿在山边倒，窗有兰花雨不妨。" & vbCrLf

        End If
        ' This is the second block that writes 晋卦, after 丙/丁.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "己" Then
            ' Trace with PillarGanZhi(4) = 己巳: 己巳时：天台星－蓝田种玉－积得阴功，可享大福。 is appended. The 丙/辛 block
            ' uses 天台星 too, for 辛酉 and 辛亥.
            ReportText = "晋卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then
                ReportText = ReportText & "己丑时：天始星－掘藏逢金－所欲遂心，万事兴盛。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then
                ReportText = ReportText & "己卯时：天始星－稿苗得雨－困难之时，得过救星。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then
                ReportText = ReportText & "己巳时：天台星－蓝田种玉－积得阴功，可享大福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then
                ' 秋蝉鸣柳 is also the 丙/甲 block's image for 甲申.
                ReportText = ReportText & "己未时：天台星－秋蝉鸣柳－患难已过，渐入佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then
                ReportText = ReportText & "己酉时：天忧星－猛虎巡山－奋力进行，恐防有险。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then
                ReportText = ReportText & "己亥时：天忧星－井底观天－见识狭小，所得无几。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命半虚半实，或浊或清。俗不俗，孤不孤，非僧非道。拿东篱，补西壁，爱打鼓敲板，会著不腥惺。沉埋志气，孤负聪明。心身不定，多破多成。若不破祖离宗，也须迁移门户。朝生天台南岳，暮长五台北京。若得不险不阻，暗疾可保无凶无险。前程历得风霜早，多少子鎡基得现成。" & vbCrLf
            ReportText = ReportText & vbCrLf & "孤雁失群格" & vbCrLf & "远望能升百尺梯，登高力倦有谁知，消磨眷爱三春雪，反复人情几局棋。" & vbCrLf & "离塞天边雁失侣，借春林外筍生枝，生涯若见重成立，满酌金樽泛紫芝。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "纷纷祖计分南北，整理田园东复西，终知势在逍遥外，怎奈名稀利亦稀。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "江边二雁分南北，一只孤飞烟雨中，回首夕阳多少恨，夜深渔唱怨西风。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "满园夭桃尚未开，东风先放一枝梅，虽然傲雪凌霜久，终见阳和入户来。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "红蓼白萍深窈处，鸳行一只自凄凄，清风明月良宵永，枕上时闻杜宇啼。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两朵花开一朵红，寄枝蝉噪送西风，岂期竹长龙孙茂，将见螽斯满槛中。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "半边兔上看看发，一箭亲传正好音，正是刘郎方得志，何期犬吠向花阴。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 庚戌. The result is the 暌卦 heading, then
        ' 庚戌时：天柄星－层冰见日－千辛万苦，终有得志之日。, and 27 report lines. No other block writes this heading.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "暌卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then
                ' 天始星 is also the star for 己丑 and 己卯 in the 丙/己 block just above, so adjacent
                ' blocks can share a star name.
                ReportText = ReportText & "庚子时：天始星－菊径寻春－主意坚定，大有生机。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
                ReportText = ReportText & "庚寅时：天始星－枯莲得露－困苦之时，得人扶持。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
                ' 晚景平平。 is a single clause with no comma.
                ReportText = ReportText & "庚辰时：天官星－秋堤杨柳－晚景平平。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then
                ReportText = ReportText & "庚午时：天官星－待风驾帆－待时而动，无往不利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then
                ReportText = ReportText & "庚申时：天柄星－风里杨花－根基浅薄，宜防患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
                ReportText = ReportText & "庚戌时：天柄星－层冰见日－千辛万苦，终有得志之日。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命心性不常，易嗔易喜。省力处反作蹭蹬，现成处变作辛勤。目下无忧，心不自在。虽然一个好鎡基，受过许多磨难处。多破少成，招是招非。妻非生铁纯钢，定见前孤后寡。头男未得，末子可收。摆布有精神，般般亲手做。先难后易，心不在忙。" & vbCrLf
            ReportText = ReportText & vbCrLf & "天际孤鸿格" & vbCrLf & "百尺竿头进步难，半生乡井忌凋残，雁飞秋水行行断，花发春林点点班。" & vbCrLf & "成立要逢青眼视，奔驰须至白云山，功名两字终须在，只恐身闲心未闲。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "百尺竿头进步迟，纷纷祖计更重离，几回除断根基路，蓦地逢蛇渐立基。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "须知三雁同飞下，一只应收在网罗，煮豆不须箕进火，回思四海遇风波。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "幼年生计未全成，见鼠逢龙正显荣，自有高人轻借力，两重门户自光亨。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "绿沼双莲花发处，回头活计报君知，云闲千里月光皎，晚景鸳鸯得所宜。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙边三朵桃花发，一朵看观谢不牢，只待秋风生桂子，青云馥郁满江皐。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "限运若逢辰与戌，癸丁太岁不同和，重重危险临头上，不涉官灾财破多。" & vbCrLf

        End If
        ' The 戊/乙 block uses the same 格 title, 鹤立青松格, with different verses.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "辛" Then
            ' 大有 has no 卦 suffix. Trace with PillarGanZhi(4) = 辛丑: 辛丑时：天退星－明月梅花－一生得享清闲之福。 is
            ' appended. The 丁/己 block writes the same image and meaning for 己未, under 天衡星.
            ReportText = "大有" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
                ReportText = ReportText & "辛丑时：天退星－明月梅花－一生得享清闲之福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
                ReportText = ReportText & "辛卯时：天退星－枯木逢春－困顿已过，大有生机。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
                ' 风前点烛 is also the 乙/己 block's image for 己卯.
                ReportText = ReportText & "辛巳时：天晦星－风前点烛－好景不常，须防患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then
                ReportText = ReportText & "辛未时：天晦星－秋风孤雁－中年之后，作事孤力无援。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
                ReportText = ReportText & "辛酉时：天台星－纸船入海－不自量力，有败亡之象。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
                ReportText = ReportText & "辛亥时：天台星－游鱼入网－自投罗网，枉费心机。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命有机谋手段，有钱会用，有事会为。只因命犯退神凶，凭你千般思算起。趁得千钱并万贯，半夜辛勤，只落得手忙脚乱。若要十全，重重改换。只因八字坚牢，纵有凶灾减半。老年胜似少年，后段强如前段。" & vbCrLf
            ReportText = ReportText & vbCrLf & "鹤立青松格" & vbCrLf & "青松偃蹇耐春秋，白鹤飞来立树头，性硬雪霜曾折挫，气清桃李不同俦。" & vbCrLf & "六亲情爱浮云散，一世资财减半流，分付后园桑柘树，绿阴留伴喜优游。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "青松百尺凌云汉，靠石依崖稳处安，万里江山多少恨，归来弹铗叹艰难。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天阔雁横秋水远，纷纷布阵势偏难，孤飞独向潇湘去，红蓼白萍枯后还。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "来往帝京百里山，终须得路到长安，两重荣禄多知己，指笑桑榆松竹间。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "见偶当时日卓午，若逢白首也难期，云间千里同明月，鸥鹭纷纷满藕池。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "枝上二三黄白果，须留一果在林前，庭前桂子香犹远，此是前生结善缘。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若见犬牛行水中，珊瑚海底费人功，仙桥高跨牛羊过，人向西湖杨柳风。" & vbCrLf

        End If
        ' The 格 verse uses four five-character clauses per line and is still two lines long. The
        ' report's line count stays at 27 with an hour line, even though its verse lines are
        ' shorter than those in most blocks.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "未济" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then
                ReportText = ReportText & "壬子时：天富星－牛眠草地－一生安稳，无衣食之忧。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
                ReportText = ReportText & "壬寅时：天富星－种树成林－所作事业，可望成功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
                ReportText = ReportText & "壬辰时：天府星－春莺出谷－先危后安，晚景优游。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then
                ReportText = ReportText & "壬午时：天府星－坏墙夜雨－虽有患难，无害于事。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then
                ' 天灾星 is also the star for 庚申 and 庚戌 in the 丁/庚 block.
                ReportText = ReportText & "壬申时：天灾星－蛱蝶见花－得意之时，须防走入邪途。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
                ReportText = ReportText & "壬戌时：天灾星－飞龙在天－居高临下，防有危险。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命本性，行事热心。已有事业，翻变当成不成。名利蹉跎，可做不做。几番恩里成怨，每向成中见破。巴得现成，变更已过。百计千方，退神一个。作事如急风行船，求财如拗驴推磨。也不忍寒，也不耐饥。当遇赤面贵人星，只落得半面笑中和。若是别处成，须防祖业破。晚景当从容，风霜先见过。" & vbCrLf
            ReportText = ReportText & vbCrLf & "山顶寒松格" & vbCrLf & "柳絮无拘束，寒松傍修竹，生涯重整顿，亲情多断续。" & vbCrLf & "琴弹二条弦，风吹别调曲，仰看碧桃花，花开叶再绿。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "纷纷祖计先忧损，虽有留遗岂值钱，若遇五湖明月夜，不妨再举钓鱼船。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "寒雁双双多失侣，各分一只向南山，晚来江上收鱼网，静听晨钟过玉关。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "人在琼林蒙宴赏，分开牛角上天梯，两重恩遇从天降，积善流芳福禄齐。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "云天夜永月方出，日暮山深景寂然，鹤泪一声惊梦觉，潇潇风雨不成眠。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风骤花残春尽处，独留一果倚枝头，须凭阴德栽培力，终见承恩待冕旒。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "老来正在荣华日，若值寅申子午休，猿鹤归来林屋下，清风明月自优游。" & vbCrLf

        End If
        ' The 格 verse here also uses five-character clauses in two lines, so line positions match
        ' the other 丙 blocks.
        If BaziChart.PillarNames(1) = "丙" And BaziChart.PillarNames(7) = "癸" Then
            ' The heading literal starts with a full-width space (U+3000) before 旅卦, unlike the
            ' 丙/戊 heading. An exact comparison of the first report line with 旅卦 fails here. .NET
            ' String.Trim removes the space, since U+3000 counts as white space.
            ReportText = "　旅卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
                ' Trace with PillarGanZhi(4) = 癸丑: 癸丑时：天朝星－春堤杨柳－早年交运，但立志宜坚。 is appended. The 丁/庚
                ' block has 春堤杨柳 for 庚申 with 早年交运，立志宜坚。, one character shorter.
                ReportText = ReportText & "癸丑时：天朝星－春堤杨柳－早年交运，但立志宜坚。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
                ReportText = ReportText & "癸卯时：天朝星－寒潭下钓－作事辛苦，获利无几。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
                ReportText = ReportText & "癸巳时：天破星－饥鸟投林－虽则穷困，尚有依傍。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then
                ReportText = ReportText & "癸未时：天破星－破网捕鱼－希望甚大，一事无成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
                ReportText = ReportText & "癸酉时：天鸾星－高楼望月－可望圆满之结果。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
                ReportText = ReportText & "癸亥时：天鸾星－苔藓得雨－事业虽小，获利甚大。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命经风涉浪，渡水穿山。襟怀慷概，骨格清奇。会受用，能施为。只因性刚心直，曾经是处成非。耗散资财，官刑退伏。螟蛉真是子，接续乃成亲。弟兄如陌路，朋友反知音。若要十分足，龙蛇混杂真。" & vbCrLf
            ReportText = ReportText & vbCrLf & "雁傍云霄格" & vbCrLf & "发处非因祖，成事不靠亲，凿山逢美玉，掘地得黄金。" & vbCrLf & "骨肉恩中怨，鸳鸯背后心，紫衣亲一薦，千里遇知音。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "欲上高山力不加，根深老树接天涯，逢牛遇犬终成庆，水口恩人便起家。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天边两燕分飞去，水边惟存一只孤，吴越潇湘音信远，片帆风送过平湖。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "心善到头终必安，风停复整钓鱼竿，玉关风逐还须立，独钓鳌鱼也不难。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "墙外枝头未放花，回望潇条独我家，千里明月人事好，只怕鸥鹭在蒹葭。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外一枝花谢了，硬留一果半青黄，五湖四海多兄弟，因得知音上玉堂。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "见兔逢鸡灾尚少，骑龙见马主忧惊，一翻人事多更变，几许艰难路不平。" & vbCrLf

        End If
        ' From here PillarNames(1) is 丁. Every 格 verse remains two lines long.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "甲" Then
            ReportText = "复卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then
                ReportText = ReportText & "甲子时：天权星－雪天竹影－目前困顿，日后必能发达。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
                ReportText = ReportText & "甲寅时：天权星－龙入蛇巢－勇往直前，防有小人算计。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
                ' 天衡星 is also the 丁/己 block's star for 己巳 and 己未.
                ReportText = ReportText & "甲辰时：天衡星－大旱逢霖－先苦得乐，穷久则通。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then
                ReportText = ReportText & "甲午时：天衡星－天晓燃灯－历尽艰险，始有出头之日。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then
                ' 一生作事劳苦。 is a single clause.
                ReportText = ReportText & "甲申时：天称星－逆水行舟－一生作事劳苦。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
                ReportText = ReportText & "甲戌时：天称星－浪里淘金－险阻备尝，所得无几。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命凶不凶，美不美。始辱终荣，后通先否。离祖别亲，移南就北。做事拈花摘果，立身涉浪经霜。翻来复去，雨骤风狂。端正处变作歪邪，安静处做出啰唣。身闲心未稳，心稳足常忙。只因驿马合天空，一世清闲闲未了。" & vbCrLf
            ReportText = ReportText & vbCrLf & "枯木逢春格" & vbCrLf & "春来万物长新枝，枯木槎枒也发辉，虎啸崖前威势重，马行驿路禄方宜。" & vbCrLf & "芦花雁过迢迢远，柳絮莺来处处啼，桃杏满园人去后，小舟撑驾绿阴堤。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "依稀柳絮蓬莱岸，夜月临波人更清，可笑风霜不时霁，垂杨枯尽再重生。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "三雁分飞吴越去，一声嘹呖宿芦花，千山万水不辞远，归到天涯始见家。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "高山流水操瑶琴，一曲龙呤涧壑深，更可马前施一箭，掀天揭地尽知音。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "桃花柳絮各飞扬，燕语莺啼倍感伤，云散风停重见日，客窗兰蕙独凝香。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "猿啼鹤泪芝兰伴，茅舍竹篱风更清，幸有一枝梅绽萼，西园桃李又争荣。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "入山防虎似惊人，谁信当年姓氏真，笑傲五湖明月夜，一天星斗焕元辰。" & vbCrLf

        End If
        ' The hour lines repeat the image and meaning text of the 乙/乙 block, and only the star
        ' names differ (天库, 天会, 天役). The 格 title 雁过潇湘格 is also shared with that block, but the
        ' verses are not.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "乙" Then
            ' Trace with PillarGanZhi(4) = 乙巳: 乙巳时：天会星－斜阳天霁－暮年交运，来日无多。 is appended. Apart from the
            ' star, it matches the 乙/乙 block's 乙巳 line.
            ReportText = "升卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
                ReportText = ReportText & "乙丑时：天库星－败荷逢雨－穷困之时，偏有人来算计。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
                ReportText = ReportText & "乙卯时：天库星－浮萍增水－一生飘泊无定踪。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
                ReportText = ReportText & "乙巳时：天会星－斜阳天霁－暮年交运，来日无多。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then
                ReportText = ReportText & "乙未时：天会星－蜡草叠霜－晚年偏多忧患。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
                ReportText = ReportText & "乙酉时：天役星－神剑化龙－穷极则变，终有飞腾之日。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
                ReportText = ReportText & "乙亥时：天役星－珠玉藏泥－怀才不遇，不如安分。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命监临点检，镇守威权之星。气宇轩昂，机谋广大。作事恃强好胜，助力劳心。人说绰绰有余，自恨区区不足。高人见重，小辈妒嫌。曾将忙里偷闲，亦向静中思动。无人替力，独自支持。" & vbCrLf
            ReportText = ReportText & vbCrLf & "雁过潇湘格" & vbCrLf & "平地腾云上碧霄，黑云吹散见星桥，功名两字初年破，食禄千钟晚岁招。" & vbCrLf & "鸿雁断行音信杳，家乡回首去程遥，到头却问谁为主，风送归帆到海潮。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "百年碌碌为浮生，未尝心绪得安宁，逢牛遇犬终亨泰，整理征衣问去程。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "征雁狂风添恨远，凄凉一只出沙滨，天边两只常飞下，吴越高低相对鸣。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "有心万里与功业，历尽心机未见功，及至中年逢贵发，乘龙跨虎出朦胧。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "远看鸳鸯浮水面，三人跨犬上高台，晚来鸥鹭寻盟处，墙外雪花梅正开。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "残花枝上双花秀，著意栽花一果奇，可笑桑榆当暮景，庭前丹桂自芳菲。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "鸡飞上屋非为怪，见犬惊人定不轻，此是仙翁成道日，南柯清梦问终程。" & vbCrLf

        End If
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "明夷" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then
                ReportText = ReportText & "丙子时：天绘星－浪里乘槎－走尽险处，方入佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
                ReportText = ReportText & "丙寅时：天绘星－更残望月－晚年作事，劳而无功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
                ReportText = ReportText & "丙辰时：天贵星－雪里寻梅－苦中得乐，自有贵人扶助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then
                ReportText = ReportText & "丙午时：天贵星－雪内盆葵－善于逢迎，虽贫而无害。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then
                ReportText = ReportText & "丙申时：天策星－老鼠掉牙－计谋虽深，事终难成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
                ReportText = ReportText & "丙戌时：天策星－崖头走马－冒险进行，必至绝地。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命有机见操持，出言有心。作事敢为，性刚不忍，事气大有深谋。犯退神重，险处不危。两叶三花方结子，铜盆铁扫可为妻。曾被小人诬指，惹是招非。改更宜换过，不守祖宗基。若能傍水寻金友，不为奇处也为奇。" & vbCrLf
            ReportText = ReportText & vbCrLf & "张弓持箭格" & vbCrLf & "雁过衡阳笑影孤，家乡骨肉有如无，持弓待箭射牛斗，拘兔寻龙成画图。" & vbCrLf & "点铁化金逢火炼，煎胶须索换柴炉，逢人若问安身处，贵客相携上帝都。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "犁在田中未得牛，家乡天际接东流，逢蛇遇虎成功业，高举风帆驾便舟。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "云中两雁遥飞去，一个重山去不归，惟有寒芦知恨处，独持竿钓上鱼矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "天凤临行翼展舒，贵人相遇得天书，龙楼要见知音客，积玉堆金晚有余。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "月下琼花香可笑，日高红树影还疏，婚姻千里重回首，花压阑干映画图。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "一朵花开两朵红，可堪一朵绣林中，月移竹影摇墙外，鹤舞青霄万里风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "君家见甲骑牛处，便是长生不可当，惟有阴功祈善报，悠然禄马兔无殃。" & vbCrLf

        End If
        ' The 丁/己 block writes the same heading, 坤卦. Their verdicts start 此命虎皮羊质 here and 此命妨克六亲
        ' there.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "丁" Then
            ReportText = "坤卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
                ReportText = ReportText & "丁丑时：天井星－掘地逢金－竭力营谋，财源自至。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
                ' The image 旱苗枯槁 is also the 戊/庚 block's image for 庚午, with the meaning
                ' 一生穷困，无得意之时。
                ReportText = ReportText & "丁卯时：天井星－旱苗枯槁－一生颠沛，无得意之时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
                ReportText = ReportText & "丁巳时：天垢星－月照楼台－得祖宗之阴庇，万事无忧。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then
                ReportText = ReportText & "丁未时：天垢星－黄莺出谷－先危后安，步步高升。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
                ReportText = ReportText & "丁酉时：天舌星－枯松立鹤－境况清贫，志高气傲。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
                ReportText = ReportText & "丁亥时：天舌星－月下子规－凄凉身世，徒唤奈何。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命虎皮羊质，草屋兽头。外妆好景，内少坚牢。命带退耗神，岂有虚名禄。作事奸疑，为人滔曲。兄弟无情，亲情不睦。口说短长，心无酷毒。几番因是失商量，自向笑中生出哭。伤妻害子破重圆，此是祸中生出福。则是玉蕴石而山辉，珠藏渊而川媚之象也。" & vbCrLf
            ReportText = ReportText & vbCrLf & "耕锄获宝格" & vbCrLf & "耕锄休怨用功夫，因为功夫获宝珠，满树花开留一果，绕池翠柳跃双鱼。" & vbCrLf & "求身进处难身进，欲自如时不自如，事业应须成兔窟，此心不动即安居。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "掘井开池得宝珠，休想相如也不如，四九年间成大业，腰金衣紫岂须图。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风高雁阵排云过，云水迢迢不计途，谁信晚来孤鹭下，芦花深处倚草芜。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "承恩过禄须逢马，问鼠寻鸡始路亨，雨露风霜无彼此，一天星斗照江滨。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯两处寄双鱼，啼恨归来莫怨孤，凤阁龙楼好消息，桑榆日暮自踌躇。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两树花开春信尽，春深二子送春归，也凭阴骘全终始，竹畔松间一子宜。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "须看寅申寻兔马，风云兴处可当行，子规啼落三更月，一梦南柯笑不成。" & vbCrLf

        End If
        ' The 丁/癸 block writes the same heading, 谦卦. Their verdicts start 此命自成自立 here and 此命如浮云出岫
        ' there.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "戊" Then
            ' Trace with PillarGanZhi(4) = 戊寅: 戊寅时：天库星－细流入海－才大心细，终必有成。 is appended. 天库星 is also
            ' the star for 乙丑 and 乙卯 in the 丁/乙 block.
            ReportText = "谦卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then
                ReportText = ReportText & "戊子时：天库星－乔松栖鹤－出身清贵，立志孤高。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
                ReportText = ReportText & "戊寅时：天库星－细流入海－才大心细，终必有成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
                ReportText = ReportText & "戊辰时：天轰星－高楼吹笛－处境优游，自得其乐。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then
                ReportText = ReportText & "戊午时：天轰星－点铁成金－费尽心力，转贫为富。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then
                ' The meaning 待时而动，无往不利。 is the same text the 丙/庚 block writes for 庚午 under 待风驾帆.
                ReportText = ReportText & "戊申时：天辇星－待潮行船－待时而动，无往不利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
                ReportText = ReportText & "戊戌时：天辇星－掘井及泉－辛苦经营，自得佳境。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命自成自立，费力劳心。六亲总是虚花，兄弟如同画饼。热心相成者少，冷眼傍观者多。吃尽多少风霜，受了万般忧愁。运限未通，百计未顺。无心中遭遇贵人，向冷灰里爆出火焰。休恋故乡生处乐，受恩深处便为家。" & vbCrLf
            ReportText = ReportText & vbCrLf & "桃李开荣格" & vbCrLf & "黄河有水开通济，自古从今不断流，凤出丹山云阻隔，雁飞紫塞未经秋。" & vbCrLf & "鸡声茅店难安稳，鹤影松轩得自由，借问残花还结实，自开自落几枝头。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "于门福德久流芳，凤阁龙楼姓氏香，天畔云梯人遇处，江淮沟渎有辉光。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "春属横飞天外去，一声孤雁下斜阳，白萍红蓼遗江岸，渔父迢迢云水乡。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "逢龙遇虎必升腾，步玉登金出类频，回首枫宸前日事，几多经营在江滨。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "梨花再放多风雨，燕去莺来野雉鸣，堪笑西园重圃内，重山草木亦凄清。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "一花两果浑闲事，最是蟠桃月样红，移入香园重圃内，天关紫府尽春风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "寅申流水有忧心，正好营营上玉京，鸡唱关中朝帝阙，一声龙笛振天津。" & vbCrLf

        End If
        ' This is the second block that writes 坤卦, after 丁/丁. Its 格 verse uses five-character
        ' clauses but still has two lines.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "己" Then
            ReportText = "坤卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then
                ReportText = ReportText & "己丑时：天仓星－种竹成林－子孙有兴旺之象。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then
                ReportText = ReportText & "己卯时：天仓星－惊鱼浴沼－虽有患难，必能脱险。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then
                ReportText = ReportText & "己巳时：天衡星－春日桃花－早年交运，晚景平平。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then
                ReportText = ReportText & "己未时：天衡星－明月梅花－一生得享清闲之福。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then
                ' This image is written with 甕. Other images here use 瓮 (瓮里鸣蛙, 瓮里鸣琴, 瓮里栽松, 瓮里牡丹),
                ' so a search for one character misses the other.
                ReportText = ReportText & "己酉时：天禄星－甕里春风－虽有人扶助，然得力甚微。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then
                ReportText = ReportText & "己亥时：天禄星－披云看月－目前困顿，希望在后。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命妨克六亲，疏远骨肉。离祖迁居，命当孤独。身闲心自大，意懒志吞天。千里浪中行舟，八尺竿头把戏。历事早，安闲迟。做事偃蹇，立性蹊跷。自家兄弟全无分，外处交游却有缘。上山虽费力，自有下山时。" & vbCrLf
            ReportText = ReportText & vbCrLf & "乘槎渡水格" & vbCrLf & "凶中有救神，劳力自辛勤，财若春前雪，亲如陌上尘。" & vbCrLf & "雁行飞别浦，鸳侣失其群，若问前程事，梅花雪后春。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "竹松劲节势凌云，鵾化鹏飞万里程，终驾灵槎上天去，天边禄马有峥嵘。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "虽则两雁同飞舞，一个孤鸿飞过江，海鸟只宜猿鹤伴，静看梅影上寒窗。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "持弓一箭随机发，过马逢龙上九穹，人在紫薇深处立，笙歌韶乐在其中。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "堪叹洞房花烛夜，奈何缘浅不坚牢，直饶宽缓难回首，切莫贪财与性高。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙畔一枝梅欲发，风吹四朵绿兼红，最是后园生果异，蟠桃一颗下天宫。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "迟滞可怜庚甲上，浩然归去又何妨，舟横野水无人渡，静听渔歌兴味长。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 庚辰. The result is 临卦, then 庚辰时：天声星－秋燕营巢－为他人一世辛勤。, and 27
        ' report lines. 临卦 appears in no other block.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "临卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then
                ReportText = ReportText & "庚子时：天刚星－芙蓉对镜－目前繁华，过眼便空。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
                ' The meaning 作事不走熟路，虽劳无功。 is close to the 丁/癸 block's 癸亥 meaning 不走熟路，虽劳无功。,
                ' under the same image 寒潭下钓.
                ReportText = ReportText & "庚寅时：天刚星－寒潭下钓－作事不走熟路，虽劳无功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
                ReportText = ReportText & "庚辰时：天声星－秋燕营巢－为他人一世辛勤。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then
                ReportText = ReportText & "庚午时：天声星－破船载宝－虽有财运，防得而复失。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then
                ReportText = ReportText & "庚申时：天灾星－春堤杨柳－早年交运，立志宜坚。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
                ReportText = ReportText & "庚戌时：天灾星－日晚登楼－老运亨通。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命恩里成怨，巧中成拙。为人倾吐心怀，倒被辜恩负义。亲情不立，兄弟难和。离祖成家，孤寂自立。福如秋夜云遮月，财似春深絮逐风。亲朋交友有如无，一条重担自肩挑。仔细思量，谁人共力。" & vbCrLf
            ReportText = ReportText & vbCrLf & "画楼独倚格" & vbCrLf & "画楼独倚夕阳天，望断天涯海角边，自向孤舟音信少，曾经远浦浪头颠。" & vbCrLf & "长空咫尺终须到，家计三千信有缘，借问白头渔叟道，芦花有径入桃源。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "聚散荣枯自有时，殷勤心事有强机，到头终得武威力，更有扶风人可依。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "双双雁泪天边去，明月芦花知我心，堪叹晚年孤鹭下，竹边猿鹤是知音。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "涉历崎岖路险难，一鞭著力到重关，扶持定见成功日，笑傲江山不等闲。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "莲花深处戏鸳鸯，鸥鹭原来两不伤，人至山阴岑寂处，蒹葭晚景伴风霜。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花开花谢休惆怅，可人一个报君恩，五叶三花须索叹，独来声价满江滨。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "寅未相逢好进程，西来麾节近江滨，几多光霁重回首，轶类超群侍玉宸。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 辛亥. The result is 泰卦, then 辛亥时：天庆星－大旱甘霖－穷困已极，自然得遇救星。. The
        ' 乙/甲 block writes 大旱甘雨 for 甲子, one character different.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "辛" Then
            ReportText = "泰卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
                ReportText = ReportText & "辛丑时：天虚星－檐头夜雨－目前虽有灾难，无害于事。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
                ReportText = ReportText & "辛卯时：天虚星－浅水行舟－事不量力，难求速效。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
                ' 天井星 is also the 丁/丁 block's star for 丁丑 and 丁卯.
                ReportText = ReportText & "辛巳时：天井星－掘地求泉－竭力营谋，终必有获。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then
                ReportText = ReportText & "辛未时：天井星－坐井观天－希望虽大，见识甚小。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
                ReportText = ReportText & "辛酉时：天庆星－帐里抛球－事多阻碍，有事难成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
                ReportText = ReportText & "辛亥时：天庆星－大旱甘霖－穷困已极，自然得遇救星。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命能措置，会安排。勤谨为根本，辛苦做人家。命犯退神，当进步时不进步，多忧疑处好开怀。奔波劳力早，踏破几双鞋。欢喜成啾唧，端正坐歪斜。兄弟成吴越，父母是冤家。朝思暮笑七件事，柴米油盐酱醋茶。要求安乐法，须换别生涯。" & vbCrLf
            ReportText = ReportText & vbCrLf & "月映浮云格" & vbCrLf & "自古人生否则通，浮云偏使月朦胧，花开半夜风宜静，雁渡长江影落空。" & vbCrLf & "莫向故园栽草木，可来幽地种青松，知君命至井泉下，一树桃花两树红。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "初值忧危运未通，有如月出被云朦，知音一曲出天外，提挈仙郎遇主翁。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "寒雁两子飞去急，孤鸿独自泪长天，白萍红蓼芦花渚，满目江山任醉眠。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "身若马牛逢甲丙，定知蛇走也为难，见人借世求名位，凤逐鸾飞出险关。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "风急春寒小雨过，槛前莺语未相和，秋深鸥鹭双双盛，晚霁鸳鸯戏碧波。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "须知人在青松下，堪叹花残满地红，深径桑榆芝桂盛，墙东一果醉春风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "方遇庚深兼丙己，逢蛇此日可南归，几年往事俱成梦，流水落花闻子规。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 壬寅. The result is 师卦, then 壬寅时：天錄星－宝马金鞍－根基既深，境遇又佳。, and 27
        ' report lines.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "师卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then
                ' The star is written 天錄星 with 錄. The 乙/丁, 丙/戊, 丁/己 and 戊/壬 blocks write 天禄星 with
                ' 禄, so an exact match on one form does not find the other.
                ReportText = ReportText & "壬子时：天錄星－垂柳鸣蝉－得人庇护，大有作为。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
                ReportText = ReportText & "壬寅时：天錄星－宝马金鞍－根基既深，境遇又佳。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
                ReportText = ReportText & "壬辰时：天龟星－高楼望月－可得圆满之结果。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then
                ReportText = ReportText & "壬午时：天龟星－冶金出跃－心高气傲，不受拘束。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then
                ReportText = ReportText & "壬申时：天吴星－石上采莲－辛苦一世，命硬无嗣。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
                ReportText = ReportText & "壬戌时：天吴星－黄莺出谷－跳出险境，步步高升。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命机谋胆志，性巧心灵。为人虽硬直，只是作事不从容。六亲无力，妻子成空。直须二蒂三花，方许一文两贯。守祖不利，更改方宜。随身当带暗疾，三好四怯难医。根基虽稳厚，时运奈乖违。守分知机，藏器待时。一朝待得阳春转，好事相逢不在迟。" & vbCrLf
            ReportText = ReportText & vbCrLf & "鼠守陈仓格" & vbCrLf & "米积陈仓食有余，半供鼠耙半供厨，命当孤独须离祖，天使聪明不在书。" & vbCrLf & "静里嗟吁心有事，闲时惆怅食无鱼，庭前两树花开处，捲起珠簾乐自如。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "天廪陈粮足有余，两重荣贵两重居，因人借力多恩遇，天赐功勋定不虚。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "两雁空中各自飞，晚来一双塞边归，音书直达天边去，莫讶身荣到紫薇。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "鼠逢牛地当荣进，跨马骑牛上九天，立志不愁深涉险，仁慈终是少仇冤。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯可惜多惊恐，欢里提防拆对飞，惟有晚来鸥鹭盛，青松翠竹可相依。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花开且为多风雨，雨后青松一果无，更借阴功修福善，栽培不致老松枯。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇犬逢羊须得路，何须跨鹤渡仙桥，水边松竹年来盛，猿鹤飞腾泪九臯。" & vbCrLf

        End If
        ' This is the second block that writes 谦卦, after 丁/戊.
        If BaziChart.PillarNames(1) = "丁" And BaziChart.PillarNames(7) = "癸" Then
            ReportText = "谦卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
                ReportText = ReportText & "癸丑时：天厨星－金盆堆果－名利双全，不劳而获。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
                ReportText = ReportText & "癸卯时：天厨星－巨流归海－志在四方，大可发展。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
                ReportText = ReportText & "癸巳时：天驰星－楼台望月－前程远大，未可限量。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then
                ReportText = ReportText & "癸未时：天驰星－鱼从下钓－时来运来，获利无数。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
                ReportText = ReportText & "癸酉时：天科星－披云望月－佳境即在目前。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
                ReportText = ReportText & "癸亥时：天科星－寒潭下钓－不走熟路，虽劳无功。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命如浮云出岫，野鹤泪风。心在四方，志存别处。靠祖难成事业，离乡可立根基。财若井泉，命如风烛。两三翻改换衣冠，四五度重立家计。出家未尽，在俗未孤。灾难里有救神相随，还俗中有退神相破。伤妻克子，兄弟别离。搫来运去，只见用尽精神。要行清闲潇洒地，奈何身陷火坑中。" & vbCrLf
            ReportText = ReportText & vbCrLf & "云开见月格" & vbCrLf & "水冷无鱼坐钓台，黑云吹散碧天开，红尘阵阵随风去，翠竹青青傍月来。" & vbCrLf & "双手拂开寒剑匣，一身挺出栋梁材，从前错用工夫处，只把惺惺唤作呆。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "大海中年方渐成，青天皎月转分明，逢羊遇犬功名会，整理镆铘万里程。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风吹三雁同飞去，一只高翔在碧霄，多少江山清兴在，晚来孤露自逍遥。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "桃李树上生松子，得见牛羊禄自升，凤阁龙楼多遇会，腰金衣紫入枫宸。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "春日融和水满池，鸳鸯同戏碧波涯，忽逢莺燕惊飞散，鸥鹭秋来景却宜。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外一枝三果结，花残一果落山前，榆槐桑椹随时盛，一炷清香谢上天。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "到头快乐逍遥客，子午相冲归云北，吹箫人去燕楼闲，对镜无言空默默。" & vbCrLf

        End If
        ' From here PillarNames(1) is 戊, the last first stem this method tests.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "甲" Then
            ' 颐卦 is unique. Trace with PillarGanZhi(4) = 甲辰: 甲辰时：天南星－谷雨栽花－一生无苦，步步高升。 is appended.
            ReportText = "颐卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then
                ' 崖头走马 is also the 丁/丙 block's image for 丙戌, whose meaning ends 必至绝地 instead of
                ' 必多失败.
                ReportText = ReportText & "甲子时：天昌星－崖头走马－冒险进行，必多失败。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then
                ReportText = ReportText & "甲寅时：天昌星－扁舟过海－小有聪明，难成大事。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then
                ReportText = ReportText & "甲辰时：天南星－谷雨栽花－一生无苦，步步高升。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then
                ReportText = ReportText & "甲午时：天南星－墙头走马－患难重重，寸步难行。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then
                ReportText = ReportText & "甲申时：天种星－门前放鹤－虽有作为，惜无大志。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then
                ReportText = ReportText & "甲戌时：天种星－鸣弦柳阴－优游林下，难过知音。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命作事刚直，所为详审。心无私曲，性若风雷。一片慈悲心，三分是非舌。遇贵人陪酒陪歌，件件自劳，般般自历。移桃接李，几翻苦处遭伤。换叶移根，多向成中见破。移花折柳方为业，革故鼎新原是命。" & vbCrLf
            ReportText = ReportText & vbCrLf & "仙鹤凌云格" & vbCrLf & "大事先从小事成，深山松柏老苔青，安居须待马蹄健，心乱当从虎尾轻。" & vbCrLf & "雁落平沙多渺漠，鸳鸯并美忽飞惊，若还问我前程事，两树花开一子成。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "祖计三分去二分，根源不实若消魂，夺权宜向天边去，自有高人待举轮。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋深一雁高飞去，风送杨花笛韵清，芦苇江边人独宿，渔歌唤起梦中惊。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "自今得遇阴人力，遇犬逢猪喜渐成，得禄自然兴福赖，鵾升鹏举快平生。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "君今若问松梦事，恰似桃花满后村，休怪鸳鸯相背立，桑榆冠盖却重婚。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风骤雨中桃李放，三花一果遇秋存，全凭阴骘栽培力，种植松楸喜有人。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇犬见牛忧变喜，逢龙去处却防惊，虎头蛇尾惊忧至，猿鹤松篁共结盟。" & vbCrLf

        End If
        ' This is the second block using 鹤立青松格, after 丙/辛. The verses under the title differ.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "乙" Then
            ReportText = "蛊卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then
                ReportText = ReportText & "乙丑时：车骑星－松柏凌云－志气坚强，事业宏大。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then
                ReportText = ReportText & "乙卯时：车骑星－春日花开－壮年得志，无忧无虑。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then
                ReportText = ReportText & "乙巳时：天輧星－鸣凤栖竹－抱远大之志，无安稳之地。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then
                ReportText = ReportText & "乙未时：天輧星－寒日饮水－处境虽贫，立志不苟。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then
                ReportText = ReportText & "乙酉时：天谷星－空盘下筋－先吉后凶，有破家之象。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then
                ReportText = ReportText & "乙亥时：天谷星－花园排宴－目前荣华，不足为凭。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命凶中反吉，笑里成忧。件件犯退神，头头见成破。亲情无义，朋友多缘。性乖伶俐，自然天付。赤心报国，反遭三尺之诛。竭力于人，只作一场说话。吃跌处有人扶持，得钱处有鬼来偷。妻宫准备鼓盆歌，儿女提防离别哭。命无灾晦，祖业消磨。可戒五辛三厌。" & vbCrLf
            ReportText = ReportText & vbCrLf & "鹤立青松格" & vbCrLf & "鹤立青松栖未成，无言终日暗伤神，风狂叶落枝难定，浪撼孤舟橹不停。" & vbCrLf & "雁叫西风多冷落，鸳眠两岸未安宁，不如收拾青毡起，走入云中改姓名。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "先立高冈卧四垓，渐开荆棘起楼台，一声雷震惊天外，引领群仙出洞来。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋风雁过飞三只，云阵遮天去渺茫，吴越潇湘风景别，往来岭外爱梅香。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "逢羊见犬忧中喜，骑马牵牛吉后凶，幸有五湖明月在，再持钓线碧波中。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "带雨桃花春日暮，柳阴深处老龙呤，清风明月不须买，别处梅边岁月深。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "逢兔遇龙前见马，一声雷震起天宫，芝兰砌下多荣茂，庭桂芬芳弄晚风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "四面罗网鱼得透，忽然平地上云梯，知音正好同携手，月上孤山闻子规。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 丙申. The result is 贲卦, then 丙申时：天空星－孤舟入海－孤立无助，须防患难。, and 27
        ' report lines.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "贲卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then
                ReportText = ReportText & "丙子时：牵牛星－鸣风吹帆－得人提拔，事必成功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then
                ' The image and meaning 瓮里鸣琴－暗中作事，劳而无功。 are repeated word for word for 辛未 in the
                ' 戊/辛 block; only the pillar and star differ.
                ReportText = ReportText & "丙寅时：牵牛星－瓮里鸣琴－暗中作事，劳而无功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then
                ReportText = ReportText & "丙辰时：天狼星－月下鸣琴－一生快乐，逍遥自在。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then
                ReportText = ReportText & "丙午时：天狼星－衣锦夜行－得意之时，不喜铺张。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then
                ReportText = ReportText & "丙申时：天空星－孤舟入海－孤立无助，须防患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then
                ReportText = ReportText & "丙戌时：天空星－石上煎膏－作事难立根基。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命如芝兰秀于崖上，松柏于山间。住处幽远孤高，根无坚实。虽然祖业箕裘好，怎奈生来未得时。六亲不得力，兄弟亦相疏。若非穿耳离亲，定主伤残带破。须信瓜甜终带苦，世间万物十全难。" & vbCrLf
            ReportText = ReportText & vbCrLf & "鸿雁失群格" & vbCrLf & "二千里外水连云，淮海风高雁失群，背后是非随处有，手头名利逐时新。" & vbCrLf & "如今家富非为富，他日身贫岂是贫，因得水边公子力，笙簧声里玉楼春。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "墙外桃花冒霖雨，移来须信别生涯，知音多少西江月，虎奋龙飞再起家。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "自恨一身离亲远，天边三雁各分飞，白萍红蓼秋江阔，晚棹渔舟得所宜。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "功名必遂金门禄，遇犬还当享福期，想到威权成立处，声名万里道相宜。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "珠簾不放燕飞舞，柳外莺雏营故枝，秋桂有香崖畔发，莫嫌花冷日迟迟。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春风桃李两枝发，秋深一果也应多，松筠风月光阴速，独向宁声自笑歌。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "问路方知猿与兔，桥头相望是前程，若逢急棹西江月，免致灾危困苦城。" & vbCrLf

        End If
        ' The 戊/己 block writes the same heading, 剥卦. This block's verdict is the shortest in the
        ' method, but it is still a single line, so line positions are unchanged.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "丁" Then
            ' Trace with PillarGanZhi(4) = 丁亥: 丁亥时：天宝星－松柏逢春－操守坚固，大有生机。 is appended.
            ReportText = "剥卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then
                ReportText = ReportText & "丁丑时：天辅星－谷莺迁木－先难后易，指日高升。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then
                ReportText = ReportText & "丁卯时：天辅星－瓮里栽松－枉费心力，难望发达。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then
                ReportText = ReportText & "丁巳时：天运星－炎天被扇－失败之后，将入佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then
                ReportText = ReportText & "丁未时：天运星－瓮里牡丹－虽有才华，难望发展。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then
                ReportText = ReportText & "丁酉时：天宝星－高山掘井－求名求利，一事无成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then
                ReportText = ReportText & "丁亥时：天宝星－松柏逢春－操守坚固，大有生机。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命气性轩昂，胸襟洒落。成败不常，进退不定。样样求名，区区求利。心中本是闲中客，必要闲时心不闲。" & vbCrLf
            ReportText = ReportText & vbCrLf & "夜雨蟠桃格" & vbCrLf & "桃花开处两枝披，狼藉春风损嫩枝，松影月高猿独啸，芦花风急雁双飞。" & vbCrLf & "六亲并破须交早，二姓同居莫怨迟，家在五湖明月内，紫衣人送上天梯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "日过高峰月易消，谁将旧木接新条，殷勤改换寻机会，自有人知等待招。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "对月可怜孤仰望，秋风一雁已高飞，藤萝拂荫青松上，松柏苍苍两有依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "自然得遇荣华禄，成败皆非分外求，动静本然天付与，知音指顾向城头。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "寻对鸳鸯沙浦上，雨馀向晚始交欢，草堂鸥鹭纷纷立，逐队蓝舆过远山。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春到一枝花欲绽，秋深一果坠枝头，好借墙阴桃李映，桑榆松菊更优游。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇犬逢猪身自贵，逢龙见虎有忧惊，青山绿水关心处，明月清风兴自深。" & vbCrLf

        End If
        ' The 戊/癸 block writes the same heading, 艮卦. Their verdicts start 此命苗而不秀 here and 此命有机谋
        ' there.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "戊" Then
            ReportText = "艮卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then
                ReportText = ReportText & "戊子时：天贵星－月下凉风－丰衣足食，一世无忧。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then
                ' 残菊逢霜 resembles the 甲/丁 block's 残菊经霜 for 丁卯. Its third character differs, so
                ' exact text lookups treat the two as different images.
                ReportText = ReportText & "戊寅时：天贵星－残菊逢霜－晚年恐有灾难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then
                ReportText = ReportText & "戊辰时：天恍星－垂簾独酌－优游林下，不宜出门。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then
                ReportText = ReportText & "戊午时：天恍星－出猎逢虎－出门作事，大可获利。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then
                ReportText = ReportText & "戊申时：天文星－大海纳流－度量宽洪，可掌大权。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then
                ReportText = ReportText & "戊戌时：天文星－扁舟下钓－一世辛勤，难得他人扶助。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命苗而不秀，秀而不实。叶密花繁，密云不雨。外观拈花摘叶，内看羊质虎皮。纸糊金刚大汉，得三钱，去二两。赢人百万，自损三千。救人有恩，谋事多退。凶灾变为吉，好事反成凶。莫谦受尽脚奔波，多少凶灾留在后。" & vbCrLf
            ReportText = ReportText & vbCrLf & "独倚朱门格" & vbCrLf & "斜风细雨冷凄凄，独倚朱栏半掩扉，远道音书何日到，良人车马几时归。" & vbCrLf & "生涯似鼎分三足，家属如花养一枝，但得目前随分足，休将言语泄天机。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "秋来有雁空成队，三只分飞塞北归，孤云斜阳天街阔，一轮明月自光辉。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "真烈之心盈目泪，珠帘绿牖锁清幽，几番成绩如春梦，回首桑榆万里秋。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "莫恨此心成败早，终须得耐破还成，有时独立秋江上，指点机谋辨去程。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "前世姻缘皆分定，何须论短与求长，纵然勉强成姻眷，他日云行也断肠。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "培植庭前花发处，秋深一果好收成，枝枝结果青黄色，不怕严霜与恶风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "相逢虎啸龙吟日，切忌风寒云未消，须得吉神相护佑，唤回醉梦在秋宵。" & vbCrLf

        End If
        ' This is the second block that writes 剥卦, after 戊/丁. Its verdict starts 此命孤中有克.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "己" Then
            ' Trace with PillarGanZhi(4) = 己酉: 己酉时：天眉星－云开见月－患难已过，佳境即在目前。 is appended.
            ReportText = "剥卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then
                ReportText = ReportText & "己丑时：天破星－月楼自酌－处繁华之境，立志宜坚。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then
                ReportText = ReportText & "己卯时：天破星－顺水行舟－一生作事，毫无阻碍。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then
                ReportText = ReportText & "己巳时：天厌星－春园蝴蝶－生长富贵之家，衣食无忧。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then
                ReportText = ReportText & "己未时：天厌星－腐草为萤－胸多智谋，转败为胜。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then
                ReportText = ReportText & "己酉时：天眉星－云开见月－患难已过，佳境即在目前。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then
                ReportText = ReportText & "己亥时：天眉星－海月秋潭－胸怀旷达，万事无忧。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命孤中有克，短处求长。只宜赘舍过房，不可靠亲守祖。辛苦早，发福迟。未老先头白，无事生烦恼。千件事难成，三般事不了。第一脚头债，第二骂佛债，第三儿女债。见佛张眉怒目，逢神昂头不拜。若要后成须见破，黄连根上生甘草，谁信甘从苦上来。" & vbCrLf
            ReportText = ReportText & vbCrLf & "击破玉环格" & vbCrLf & "玉环击破令人惜，妙手良工修不得，却来海上探珊瑚，探得珊瑚高五尺。" & vbCrLf & "鸳鸯惊散月三更，竹枝芒鞋独自行，来到白云山顶上，药瓢付与吕先生。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "君怀志气随人敌，怎奈平生未遇时，若遇猪羊头角上，头颅变化上天梯。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "狂风骤雨打梨花，三雁分飞吴越去，乘舟举棹问江梅，独向潇湘烟雨处。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "喜逢龙马方生翼，遇鼠骑牛入凤城，检点平生功业事，扶持有日助前程。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "玉堂正好高歌舞，不觉鸳鸯雨后飞，惟有草堂鸥鹭盛，青松翠竹自相依。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春暮花残留一果，岂期一果最希奇，阴功相助前程远，振动家声日暮辉。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "借问百年身后事，若逢蛇犬送归程，山中猿鹤还为侣，明月清风识此情。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 庚子. The result is 损卦, then 庚子时：天散星－浮云蔽月－灾晦重重，有志难成。, and 27
        ' report lines.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "损卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then
                ReportText = ReportText & "庚子时：天散星－浮云蔽月－灾晦重重，有志难成。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then
                ReportText = ReportText & "庚寅时：天散星－黄花满庭－事在人为，须竭力营谋。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then
                ' 云头望月 is also the 甲/庚 block's image for 庚子.
                ReportText = ReportText & "庚辰时：天忧星－云头望月－目前困顿，日后尚有希望。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then
                ReportText = ReportText & "庚午时：天忧星－旱苗枯槁－一生穷困，无得意之时。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then
                ReportText = ReportText & "庚申时：天伤星－纸帘犯雨－根基浅薄，并多患难。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then
                ReportText = ReportText & "庚戌时：天伤星－腊梅遇春－好景已过，有失败之象。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命如旱苗待雨，枯木待春。要做好事反做拙，于人好处反遭嗔。有福不得福，是亲不是亲。身在襄阳府，心在海涯津。千般忧虑心中有，百样营求却是无。费尽区处，用尽精神。若要妻宫同到老，直须铁扫对铜盆。" & vbCrLf
            ReportText = ReportText & vbCrLf & "驻扎孤军格" & vbCrLf & "孤军妨扎硬屯兵，力倦心疲战不成，一世退神云掩月，六亲眷属冷如冰。" & vbCrLf & "曾经弄巧翻成拙，每向求安反见惊，若要秋心随意处，兔随鸡走月重明。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "玉器先须用琢磨，真金百炼费工夫，因人借力朝天阙，引领群仙上大罗。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "湘江烟雨波涛阔，三雁高飞自去来，惟有白萍红蓼盛，秋潭月影绝尘埃。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "须知箭在行人手，有日乘龙上玉京，赖有贵人能护佑，两重荣禄自峥嵘。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "姻缘姻缘复姻缘，一对鸳鸯两处眠，纵遇清风明月下，悠悠独酌鼓清弦。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春暮好花枝上放，到得秋深一果收，人在高楼听消息，城头更鼓夜悠悠。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若逢马兔功须至，此日归山是夙缘，回首故园桃李盛，几多车马闹高轩。" & vbCrLf

        End If
        ' The 格 verse uses five-character clauses and still has two lines. The heading 大畜 has no 卦
        ' suffix.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "辛" Then
            ReportText = "大畜" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then
                ReportText = ReportText & "辛丑时：天佣星－夜静观月－晚年身世，有萧条之象。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then
                ReportText = ReportText & "辛卯时：天佣星－冬雀噪晴－忧患已过，渐入佳境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then
                ReportText = ReportText & "辛巳时：天晦星－崖前走马－目前尽是险境。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then
                ReportText = ReportText & "辛未时：天晦星－瓮里鸣琴－暗中作事，劳而无功。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then
                ' The image and meaning 浪里行舟－历尽艰辛，事多失败。 are repeated for 癸巳 in the 戊/癸 block,
                ' under 天柱星.
                ReportText = ReportText & "辛酉时：天暗星－浪里行舟－历尽艰辛，事多失败。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then
                ReportText = ReportText & "辛亥时：天暗星－旧镜生尘－灾星未退，忧患又至。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命心多忧虑，凡事无成。六亲难靠，兄弟情亏。早年根基初限，始立功名懒惰。天晦天暗星照临，暗疾不明。移南就北，革故鼎新。朋友不得力，亲戚多忌恩。只因磨难风霜早，别有高人作主盟。" & vbCrLf
            ReportText = ReportText & vbCrLf & "紫燕营巢格" & vbCrLf & "心高性刚直，甘苦皆经营，紫燕别营巢，鸿雁难同立。" & vbCrLf & "口直招人怨，儿女不得力，因贵遇无心，金门许君入。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "负薪登险过长林，半路行时却见金，人事尽时天理顺，优游逐尘不须寻。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风送空中三雁去，雨余独自过长江，渔舟落日不须顾，惟有桃花映短长。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "自恨平生未称情，岂期枯木始荣春，知音总是秋江上，遇犬乘龙见要津。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "手持一镜分明破，虽然破后再重圆，姻缘才是前生定，何必区区苦十分。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春半一枝花欲放，扁舟惟恨浪中游，天还念尔殷勤苦，报尔劬劳解此愁。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "人生五湖归不得，晚来一果送残生，龙蛇相遇生前福，好向江边倒一尊。" & vbCrLf

        End If
        ' Trace with PillarGanZhi(4) = 壬辰. The result is 蒙卦, then 壬辰时：天福星－盆葵向日－得遇贵人，后福无量。, and 27
        ' report lines.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "蒙卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then
                ReportText = ReportText & "壬子时：天禄星－日晴夜雨－事事顺手，无忧无虑。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then
                ' 到处得人扶助。 is a single clause.
                ReportText = ReportText & "壬寅时：天禄星－芙蓉夹岸－到处得人扶助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then
                ReportText = ReportText & "壬辰时：天福星－盆葵向日－得遇贵人，后福无量。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then
                ReportText = ReportText & "壬午时：天福星－浅水行舟－作事劳苦，希望在后。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then
                ReportText = ReportText & "壬申时：天轰星－飞萤散火－好行善事，惜无好报。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then
                ReportText = ReportText & "壬戌时：天轰星－晚行遇月－老运亨通，大吉大利。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命为人正直，立性优柔。有爱人之心，无伤人之意。大人见重，小辈相轻。只宜异性同居，不利一身守祖。人情易变，作事炎凉，行好事不得好报。一生衣禄无亏，不犯官刑。只因运晦限迟，以致瓜甜蒂苦。寿元高稳，晚景光华。" & vbCrLf
            ReportText = ReportText & vbCrLf & "芳草芝兰格" & vbCrLf & "黄金白玉非为宝，心契芝兰与芳草，家在潇湘云水边，树头春色知多少。" & vbCrLf & "琵琶弦断晚风清，再整梅花雪月情，却得沿途荆棘少，不妨随主出都城。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "黄金白玉非为宝，不识芝兰异芳草，江湖明月与清风，借径求名曾寿考。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "奇花并蒂后依稀，一雁东来一雁西，吴越潇湘来往去，楚天空阔各分飞。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "本拟金玉与大业，岂其羊很犯藩篱，江山自有长生路，得禄优游近日西。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "秋江相对一明月，中路花残枝半折，晚来鸥鹭碧波眠，青荇香萍喜相接。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "异花异果缀枝头，阴德相承待冕旒，振作家声分鼎峙，庭前朱紫是王侯。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "归路迢迢伴侣无，寒江月影一舟孤，回思故国家乡事，岭上白云如画图。" & vbCrLf

        End If
        ' This is the second block that writes 艮卦, after 戊/戊, and the last test in the method. No
        ' statement after it assigns ReportText, so a chart that matched none of the fifty pairs
        ' leaves ReportText as it was before the call.
        If BaziChart.PillarNames(1) = "戊" And BaziChart.PillarNames(7) = "癸" Then
            ' Trace with PillarGanZhi(4) = 癸卯: 癸卯时：天机星－晚节黄花－立志坚强，晚景甚佳。 is appended. A value
            ' outside these six literals appends nothing.
            ReportText = "艮卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then
                ReportText = ReportText & "癸丑时：天机星－秋月重圆－中年以后，喜气重重。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then
                ReportText = ReportText & "癸卯时：天机星－晚节黄花－立志坚强，晚景甚佳。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then
                ReportText = ReportText & "癸巳时：天柱星－浪里行舟－历尽艰辛，事多失败。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then
                ReportText = ReportText & "癸未时：天柱星－寒蝉在柳－穷困已极，毫无依傍。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then
                ReportText = ReportText & "癸酉时：天败星－寒月悬空－前不失志，孤立无助。" & vbCrLf
            End If
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then
                ReportText = ReportText & "癸亥时：天败星－破屋重修－枉费心机，难补缺失。" & vbCrLf
            End If
            ReportText = ReportText & vbCrLf & "判断" & vbCrLf & "此命有机谋，能操持，守法度，立纲纪。善别贤愚，能分皂白。自堪作栋梁大器，可为领袖高人。只因天败星在中宫，以致退神太重。凶事不成，好事易散。百尺竿头曾下足，千层浪里也行舟。因何险处不相妨，只为天机星救护。妻宫力薄，儿女情疏。百斤重担，耐烦挑到底。替著人不足，休嫌蹭蹬，只要心坚。" & vbCrLf
            ReportText = ReportText & vbCrLf & "沙里淘金格" & vbCrLf & "生来休怨未从容，沙里淘金莫算工，雁过衡阳惟有影，鸳飞沙渚不留迹。" & vbCrLf & "半甜半苦曾经过，多虑多愁也是空，恰是蟠桃花耐久，独留一朵伴春风。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "清时名节承家重，相国规模早已传，淮海应须知再整，桑榆笑傲过川边。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "双双雁侣分吴越，莺宿异枝终较别，他年回首叹时艰，金罍分喝楚江月。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "兔鸡龙虎上天庭，借势当途发令名，牛马并行俱得利，谁将紫绶镇西戎。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "凤阁龙楼人共望，一庭明月与清风，鸳鸯分散东西去，春尽难教花再红。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "东风吹散锦枝桃，朵朵枝枝叶叶牢，复近芝兰花馥处，箕裘远貂乐淘淘。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "三朝人物问三公，见兔逢猴事不同，待得玉堂秋月上，逍遥楼畔卧西风。" & vbCrLf

        End If


    End Sub

End Module
