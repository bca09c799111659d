' Builds a Chinese-language personality report for one day stem into the module-level string
' ListTextC. It restarts that string with a section heading, runs the one block whose literal
' equals dayStem, and appends fixed paragraphs in the order character, love, career, wealth and
' health. Extra sentences are chosen by three module-level values: PillarNames(6) for the
' day-pillar line, Gender2 for the love paragraph and PillarNames(1) for year-stem lines under
' wealth and health. Those values must be set before the call, and ListTextC holds the finished
' text once it returns. No value outside ListTextC is written.
Partial Module BaziChart
    ''' <summary>
    ''' dayStem is passed ByRef but only read, so the caller's variable is left as it was. Matching
    ''' uses plain string equality against single stem characters, so the argument must be exactly
    ''' one of the ten stems. An empty string, a padded value such as "甲 " or any other text matches
    ''' no block, and the result is just the heading plus a trailing line break.
    ''' </summary>
    Public Sub BuildStemReport(ByRef dayStem As String)
        ' Plain assignment rather than appending throws away anything ListTextC held before, so a
        ' second call replaces the report instead of doubling it. The heading numbers this as item
        ' twelve of a longer report. It ends in vbCrLf so that the first section label starts on a
        ' line of its own.
        ListTextC = "十二、日干论命（台湾象学大师孙慧敏）：" & vbCrLf
        ' The ten stem blocks are separate If statements rather than an ElseIf chain. Because each
        ' compares dayStem with a different literal and nothing inside a block changes dayStem, at
        ' most one block ever runs. Every block emits the same five labelled sections in the same
        ' order, so text from different stems keeps a uniform shape.
        If dayStem = "甲" Then
            ' The general character text comes first and is unconditional within the block. Each
            ' paragraph starts with two full-width spaces as its indent and ends with vbCrLf. That
            ' convention holds across the method, and later section labels rely on it to produce a
            ' blank line between sections.
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　甲是木之兄，意指阳木，几乎具有木的全部特征，但因属阳，个性稍倔强。" & vbCrLf & "　　甲字似从'押'字而来，从字面看来仿佛是包含种子的植物，呈等待萌芽的状态。" & vbCrLf & "　　木是紧紧的在大地扎根，往上、下生长，特别是阳的甲更具有强劲的生长力，建材用的参天大树可比作这种木，因此，甲日生的人不但保有木的特征如仁德、柔和，且是气势猛锐不断向上攀爬的自主者。偶而会有率性直情的短处，但因其具有深远处的智慧，一般多是不爱说话，头脑聪明的人。" & vbCrLf
            ' PillarNames(6) is tested against branch characters, and the chosen sentence
            ' describes the day pillar formed with the stem. For example, dayStem "甲" with
            ' PillarNames(6) "子" appends the 甲子 sentence. Yang-stem blocks test only the six yang
            ' branches 子戌申午辰寅, matching the sixty-pair cycle in which a yang stem pairs only with
            ' a yang branch. A correctly formed day pillar therefore hits exactly one of these
            ' tests, while an opposite-parity or empty value adds nothing.
            If PillarNames(6) = "子" Then
                ListTextC = ListTextC & "　　甲子，位居六十干支的首位，因此，此日出生的人多是人上人，但因个性急躁，往往独断独行，追求实质的利益，然而一旦汲汲营利时，却只落得干着急血本无归的局面。" & vbCrLf
            End If
            If PillarNames(6) = "戌" Then
                ListTextC = ListTextC & "　　甲戌日出生的人对人温和有礼，运势也是平稳的推进。由于不喜欢激烈的冲突，所以也甚少为他人的强硬态度所迫。" & vbCrLf
            End If
            If PillarNames(6) = "申" Then
                ListTextC = ListTextC & "　　甲申日出生的人作事拖拖拉拉，容易步上不好的方向。就算他人说得天花乱坠，也要慎重的加以考虑，尽量避免立刻动心。" & vbCrLf
            End If
            If PillarNames(6) = "午" Then
                ListTextC = ListTextC & "　　甲午日出生的人欠缺积极性，如此一来麻烦事反而更多，当机会来临时，应掌握时机，当机立断勿任它溜走。" & vbCrLf
            End If
            If PillarNames(6) = "辰" Then
                ListTextC = ListTextC & "　　甲辰日出生的人长的纤细不壮，给人虚弱的感觉，喜欢固守已有的东西，不爱开创新事物是其特性。" & vbCrLf
            End If
            If PillarNames(6) = "寅" Then
                ListTextC = ListTextC & "　　甲寅日出生的人非常独立，有自创事业的倾向，然而因气势过猛，尽管有破竹之势，却也会有坠入绝望谷底的局面出现。" & vbCrLf
            End If
            ' Each section label is prefixed with vbCrLf. Since the preceding paragraph already
            ' ends in vbCrLf, this leaves one empty line between sections.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            ' Gender2 must be exactly "男" or "女". The two tests are mutually exclusive, and any
            ' other value, including an empty string, leaves the "恋爱：" label with no paragraph
            ' beneath it while the later sections are still written.
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这个类型男性的个性可谓心直口快，连爱情的表现也很保守，平淡。" & vbCrLf & "　　由于不喜阴郁恋情，就算爱上某位女性，也不会患单相思，一旦被抛弃时也不会闷闷不乐，更不会对抛弃他的对象心存恶意。" & vbCrLf & "　　甲日生的男性可以说对女性没有强烈的执着心，他的爱在本质上就象神的爱，具有慈悲的心怀。这种人虽有点难以接近，但因根本上是个可依赖的人，所以有可能受年龄差距十分大的年轻女性所仰慕，遇上这种情形时，他应该不会拥出冷笑的态度，而会回以温柔的安慰。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　这种类型的女性大都很男人气，初看很男性化，给人女扮男装的感觉，不但外表如此，就连内心也是男性化的恋爱观。" & vbCrLf & "　　由于甲原是指一棵高树，所以甲的女性也倾向女王型。很容易站在引导男性的立场，对于谦逊的求爱或配合对方的恋爱技巧一概不会。" & vbCrLf & "　　假设结婚的话，也一定是以能让太太自主的男性为对象，婚后有可能充分享受婚外恋情。" & vbCrLf
            End If
            ' The career section carries no condition in any of the ten blocks, so for a given day
            ' stem it reads the same whatever the gender, day branch or year stem.
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　甲日生的人个性温和稳重，能精确的发挥指导力，适合管理、人事、总务等部署，由于甲是直立的树木，意味笔直的向上成长，所以也可能独创事业。'大树之荫能聚人'由于甲常被人依靠，可往医生、护士、老师、保姆、幼儿园老师等方向发展。" & vbCrLf & "　　从被人依赖这点来看，甲也很跃于法律界或社会事业。此外，由于深谋远虑，也常成为智囊团或技术顾问，因此指导升学、就业等导引人生方向的行业更是合适，甲的人有时开创自己的事业，多半成为企业家依赖的智囊。" & vbCrLf & "　　当然从事与木有关的职业更暗示了会比其他行业来得成功，它们包括农林业、园艺、制材业、建筑业。但甲和同属木的乙不同之处在于他适合使用木的原料的行业，因此建材、建具等相关工作可以发挥才能。虽然皮毛与木没有直接的关系，但因两者都有'生长'的性质，所以也适合皮毛或皮革等相关行业。戊年生的人可以发挥甲的领导本领，一旦进入组织，自然会被推崇为领袖，尽管本人无意如此，也会朝领导阶层推进。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ' The general wealth paragraph is always written for this stem. The year-stem tests
            ' that follow can add at most one further sentence after it.
            ListTextC = ListTextC & "　　甲日生的人不会因为金钱而左右人生的判断，是个出手大方的人。木又有'仁'的意味，因此不会计较得失，对金钱采取恬淡的态度。即使为别人出钱，出力奔走协调，也不希求回报。" & vbCrLf
            ' PillarNames(1) is compared with stem characters, and the sentences it selects speak
            ' of the birth-year stem. Only the six stems listed here add a line. A 甲 year under a
            ' 甲 day, for instance, matches none of them and leaves only the general paragraph.
            If PillarNames(1) = "癸" Then
                ListTextC = ListTextC & "　　癸年生的人并未刻意去找钱，但有必要时，某个地方就会冒出钱来，甚少有金钱上的困难。" & vbCrLf
            End If
            If PillarNames(1) = "己" Then
                ListTextC = ListTextC & "　　己年生的人多有不动产的财运，当自己的土地被收购时，都会卖到好价钱。" & vbCrLf
            End If
            If PillarNames(1) = "戊" Then
                ListTextC = ListTextC & "　　戊年生的人在淡泊金钱的甲日人当中，最长于运用金钱，他不会刻意去贮钱 ，但在不知不觉中自然走上贮钱这条路。" & vbCrLf
            End If
            If PillarNames(1) = "壬" Then
                ListTextC = ListTextC & "　　壬年生的人会积极的去创造金钱，把钱财当成物品贮存。" & vbCrLf
            End If
            ' The 庚 and 辛 tests append sentences that differ only in the stem named. They stay as
            ' two tests because each must match its own character.
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人最好不要太期待金钱运。" & vbCrLf
            End If
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年生的人最好不要太期待金钱运。" & vbCrLf
            End If
            ' The health year-stem tests are independent of the wealth ones, so a single year stem
            ' can add text to both sections. For example, a 庚 year under a 甲 day appends one
            ' wealth sentence and one health sentence.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　甲日生的人非常勤奋，也拥有自力更生的能力，所以很容易勉强自己。一般时候即使感觉疲劳，也不肯休息，硬忍耐撑着工作，因此一旦倒了下去，会病得不可收拾。" & vbCrLf & "　　甲的人特别有黄胆等肝脏疾病的暗示，请注意积劳会成疾，由于脑也会亮红灯，所以应干脆的放松精神，找出时间喘口气。" & vbCrLf
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人免不了会背负很大的疾病，他们先天就弱。" & vbCrLf
            End If
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人恐怕会遭到疾病缓慢的侵蚀。" & vbCrLf
            End If
        End If
        ' The yin-stem block for 乙 tests only the yin branches 丑亥酉未巳卯, the six that can pair with
        ' a yin stem. For example, PillarNames(6) "丑" produces the 乙丑 sentence, while a yang
        ' branch such as "子" adds none.
        If dayStem = "乙" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　乙同属木性，与木之兄的阳相对，有木之弟的阴性气质。木所具有温和、安静特性较常在乙身上出现。" & vbCrLf & "　　乙源自轧，意指互相倾轧或互相摩擦，春季时，万物会自皮中挣出逐渐成长。" & vbCrLf & "　　若以天文现象而言，甲是一闪而过的雷电，而乙则是吹拂树尖的风。性格上而言，甲是树木，而乙则是攀沿树木的葛藤。也就是说甲会直往上伸展，而乙则是柔软、弯曲身体的蜿蜒而上。" & vbCrLf & "　　由于乙的性格温和，因此多半不是自我主张过强的人，就算问题发生时，也多采取静观事变的态度，进而寻求合理的解决方法。但因过于重视人和，往往成了好好先生，易受四周所影响。" & vbCrLf
            If PillarNames(6) = "丑" Then
                ListTextC = ListTextC & "　　乙丑日出生的人的运势就像森林中照不到阳光的树木，喜好保守的生存方式，能忠实的固守既有的事物，不喜开创新工作。" & vbCrLf
            End If
            If PillarNames(6) = "亥" Then
                ListTextC = ListTextC & "　　乙亥日出生的人稳静、理性，但因过于自寻烦恼，有时会错失机会。" & vbCrLf
            End If
            If PillarNames(6) = "酉" Then
                ListTextC = ListTextC & "　　乙酉日出生的人多半不爱花心思动脑筋，因此比他人更需培养'过石桥也要敲敲才过'的慎重心，及坚忍困难的耐力。" & vbCrLf
            End If
            If PillarNames(6) = "未" Then
                ListTextC = ListTextC & "　　乙未日出生的人性格圆满、保守，就算被人说坏话也如过耳东风笑笑即忘，因而不会与周围的人起摩擦。尽管运势稍弱，但因不会遭人攻击，此点反而成了强劲的武器。" & vbCrLf
            End If
            If PillarNames(6) = "巳" Then
                ListTextC = ListTextC & "　　乙巳日出生的人初看很柔顺，事实上他却有自我主张极强的一面，怎么也不听他人的劝告。虽不会有大挫折，但偶而闪现的才华却难以持久。" & vbCrLf
            End If
            If PillarNames(6) = "卯" Then
                ListTextC = ListTextC & "　　乙卯日出生的人独立独行，有朝目标勇往直前的性格和坚强的信念，然而因气势过强反易成问题。不论吉、凶的振幅都极大，此点需注意。" & vbCrLf
            End If
            ' The love section here follows the same gender rule as the 甲 block, and its text is
            ' the only part of this block that varies with Gender2.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这种类型的男性太过温柔，就连向对方传达自己的感情时，也不采取直接的手段，反而拼命的思考不着痕迹的方法，有道是皇帝不急太监急，他的周围友人都替他焦虑不安，希望他能勇敢地表白。" & vbCrLf & "　　由于欠缺决断力，常会担心自己的举动可能造成对方的麻烦，因此就算赠送礼物给心爱的对象，事后被问起时多半会佯装不知。" & vbCrLf & "　　如此一来，女性可能会认为乙日男性不可靠，然而就是这种不可靠反倒成了他们谈恋爱的最大武器，因为它往往强烈的刺激了女性的母体本能，认为惟有她的帮助，他才能成器。" & vbCrLf & "　　人们常说'女人心海底针'有的女性憧憬具有决断力，力量强劲的男性，但也有些女性却喜欢保护无依无靠的男性，这种复杂的心态正成了乙日生男性的养分。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　乙日生的女性倒是理想的恋爱对象，由于个性温和，多有很好的恋爱运，笔者认为这型的女性会令人联想到观音菩萨，以宁静的笑颜温柔地接纳他人的感情。" & vbCrLf & "　　一旦决定了对象，乙日女性就很难再受他人吸引，因为他的心中不允许自己去伤害对方，然而这种不想伤害对方感情的心态，若遇上两人同时求爱时，就很难处理得漂亮，如果对方积极地追求，多半不会断言地拒绝，最后在不知不觉间形成暧昧的态度。" & vbCrLf & "　　这种类型的女性没有本事一脚踏两条船，有时会发展成复杂的恋情。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　乙具有木的温柔、敦厚，不论任何行业都能柔软的适应。不过，最好从事协助性的工作，如科长不在时，代理科长辅佐科务，要比当科长领导部属来得胜任。甲给人的印象是可依靠的高树，而乙则是温和柔弱的小草木，因此乙的人很重情趣，多从事绘画、音乐等艺术工作，如果成为教师也多教导情趣方面的知识。" & vbCrLf & "　　从木性的观点来看，甲适合使用木材原料的行业，而乙则适合木材加工业，如纸浆业、制纸业、纸商，或加工植物纤维而成的衣料制造，贩卖业。五谷杂粮、花卉、青果、果实等流通、贩卖也在此范围内。纸制品关系可扩大来考虑，如文具或画籍、杂志的出版、印刷业等都很好。" & vbCrLf & "　　丙年的人最能表现乙的典型本性，由于他会倾尽自己的温柔，为世人谋福利，所以很适合慈善事业，宗教或教育界，这种性格若进入企业界，也多半从事促进人类健康、福利的工作。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　乙日生的人表面上虽有'开口谈钱太俗气'的气概，但内心却有惜金的一面。由于生性使然，对于别人的要求很难断然拒绝，事后却又懊悔不已，不论借人大钱、小钱都有这种倾向。" & vbCrLf
            ' Only three year stems, 乙, 壬 and 庚, add a wealth sentence for an 乙 day. The other
            ' seven leave the general paragraph standing alone.
            If PillarNames(1) = "乙" Then
                ListTextC = ListTextC & "　　乙年生的人生财有术，他会节省自己的开销，化零为整的买此礼物送人，此举不但可得到受礼人的感谢，有时还可以收到更大的回报。" & vbCrLf
            End If
            If PillarNames(1) = "壬" Then
                ListTextC = ListTextC & "　　壬年生的人受丰厚的金钱之惠，癸年生的人则很擅于理财，不过，戊年生的人就算有充分的不动产也不会灵活的运用。" & vbCrLf
            End If
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人在经济能力上颇能和社会相符合，但因过于好面子，交际费用一掷千金，往往有入不敷出的窘状。" & vbCrLf
            End If
            ' Health for an 乙 day adds a year-stem sentence only for 辛, 甲 or 丁. The 辛 and 甲
            ' branches append the same wording under different stem names.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　乙日生的人天生就是弱体质，但是就如难折断的柳枝般，身体一旦遇上不良的状况时，会知道临机应变，不会过于勉强自己。因此，大病的危险反而出人意外的少，即使生病，自己也很有一套应付它，所以不会突然恶化。肝脏和喉咙易出毛病，扁桃腺炎也是一项弱点。" & vbCrLf
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年出生的人看起来异常虚弱。" & vbCrLf
            End If
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年出生的人看起来异常虚弱。" & vbCrLf
            End If
            If PillarNames(1) = "丁" Then
                ListTextC = ListTextC & "　　丁年生的人大病没有小病却不断。" & vbCrLf
            End If
        End If
        ' Worked case for the 丙 block: with PillarNames(6) "午", Gender2 "女" and PillarNames(1)
        ' "壬", the output is the 丙 character text, the 丙午 sentence, the female love paragraph, the
        ' fixed career text, the general wealth text followed by the 壬 sentence, and then the
        ' health paragraph.
        If dayStem = "丙" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　丙是威势猛烈的阳之火，熊熊的燃烧能令铁为之熔化。因此，丙日出生的人精力充沛，猛势所超之处可得权威与名声，会倾出所有的热情追求自己的理想。" & vbCrLf & "　　光明正大的丙有不能隐瞒事物的短处，因而会聒噪的诉说或倾吐自己的心事。" & vbCrLf & "　　丙的性格就像火一样，瞬间燃烧又倏地消灭，此外，由于自认才智过人，多半成懒惰者，总想自己拥有满腔的热情就已足够，毋须认真努力。" & vbCrLf
            ' The day-branch tests again cover the six yang branches, since 丙 is a yang stem.
            If PillarNames(6) = "子" Then
                ListTextC = ListTextC & "　　丙子日出生的人有求助他人之手独创研究的性格，喜欢在新观念的可能性上下赌注。" & vbCrLf
            End If
            If PillarNames(6) = "戌" Then
                ListTextC = ListTextC & "　　丙戌日生的人有温和的品格，重视勤勉，然而似有多管闲事的癖好。" & vbCrLf
            End If
            If PillarNames(6) = "申" Then
                ListTextC = ListTextC & "　　丙申日生的人头脑转得很快，不停地追求新事物，到处都插一手的结果，使人对他的评价不佳。这种漫无目标的奔忙，毫无任何成果，自己应及早觉悟性格上的缺陷。" & vbCrLf
            End If
            If PillarNames(6) = "午" Then
                ListTextC = ListTextC & "　　丙午日生的人个性激烈，如果容易亲近也容易离开的性格过强，最后必会落得孤单一人，为了不招人排斥，应尽量克制卖弄权威。" & vbCrLf
            End If
            If PillarNames(6) = "辰" Then
                ListTextC = ListTextC & "　　丙辰日生的人虽然外看柔和，却有默默实行的性格，特别是在造成既成事实后将事物据为己有的强烈个性，令人对其直线的进取有不好的评语，此点应多注意。" & vbCrLf
            End If
            If PillarNames(6) = "寅" Then
                ListTextC = ListTextC & "　　丙寅日出生的人就像太阳般爽快、明朗，然而它有时却成了和周围的人起磨擦的原因，请稍试着控制自己的性格。" & vbCrLf
            End If
            ' For a 丙 day the love section differs by gender only. No branch or year-stem test
            ' applies inside it.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　丙日生的人都是热情的恋人，一旦喜欢某个人，会毫不犹豫地积极追求，而这种果敢正是这型人的利器，尽管初次会面，只是判断是'自己的型'就会省略写信或打电话等磨蹭的手续，直接向对方提出邀约。" & vbCrLf & "　　这型的男人多恋情，有妻妾同居的热情倾向，拥有超越常识范围的开放恋爱观，他能在同时期和各种不同类型的女性大谈各种不同的恋爱，其技巧之高堪称行家。" & vbCrLf & "　　说他能干是好听的话，事实上难以控制逾越正是火的性质，一旦'谈恋爱'的倾向增强，虽然不甚有兴趣，但仍会追求别人的女友，或勾引上司的太太以致出现危险的局面。由于到处乱播火种，又不留意是否会被灼伤，最后终会导致以爱为主的局面。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　丙日生的女性太过于热情，要把对方烧尽方休，常会为了一个男性和其他女性发动恋爱战事，或者和有妇之夫陷入畸恋，使热情的火焰达到顶峰。" & vbCrLf & "　　不过，万一对方也以同以激烈的情意回报，准备长期交往时，丙日女性的情焰会很不可思议地立刻消失，由于这种迅速燃烧又倏地冷却的特性使然，就算是付出极大的代价到手的恋人，到最后也多落得平淡、冷静的关系。" & vbCrLf & "　　根本上而言，这型的女性一旦有了燃烧的对象，会变得非常柔顺，不论是工作或嗜好都会依迷恋的对象而改变，始终在恋人面前保持完美的一面。婚后若是有了孩子，会将关心转移到孩子身上，先生则随他去了。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　这种人就象熊熊燃烧的烈火，天生拥有很好的说服力。丙性质的人最适合从事推销员工作，只要抓住机会，就会猛烈地发挥优秀的口才说服他人成功。依此看来，丙很适合律师、教育家或宗教家等职业。遇上这种人，就连闭得再紧的贝壳，被如此热情的猛火一烘，也会在不知不觉中打开盖子。此外，需要耀眼才华的艺术家或艺人也是丙日生的人的特长，他们都有天才性的发展，如日本歌星美空云雀在少女时代就已登上歌谣界的女王宝座，日本漫画高手手冢治虫也是此型的明例。" & vbCrLf & "　　由火的暗示来看，使用火的烹饪工作非常合适，饮食事业虽与水相关，但很多火的人也活跃在这个业界中，高热烧土的陶艺家也是合适的工作方向，处理锅炉与内燃机的工作与火性质相合。" & vbCrLf & "　　火又有能源的意味，所以瓦斯、石油、煤炭等业界，或电力相关事业都很可行。此外，电器或光学事业也含火性，是丙适合从事的职业。就热情的个性而言，运动员可尽情发挥，尤其是丁年的人生来就有竞争性更是完美的选择。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　丙日生的人天生热情洋溢、行动奔放，所以身上很难放着钱不用，这型的人认为钱是给人用的，赚得多用的更凶，在百货公司看中的装饰品，会毫不犹豫的买回家。不过这种情形反而对丙有利，如果勉强贮蓄，致使自由自在的行动受阻，气势削弱，易生危险。" & vbCrLf & "崇尚自然的丙若能发挥自由的特性，自力更生以应付开销，才是最理想的生活方式，一旦惜物后，会丧失'火之兄'的特性，光华尽失。" & vbCrLf & "丙日的人要想维持无虞的生活，最好始终让身边充满华丽的气氛，万一生来小气，欠缺和人交际则此星的光辉消失，最后穷神将找上门来，自由的金钱观才能支持丙活力充沛地享受人生。" & vbCrLf
            ' Five year stems, 乙, 甲, 壬, 丙 and 己, each add one wealth sentence here. The tests do
            ' not overlap because each compares with a different character.
            If PillarNames(1) = "乙" Then
                ListTextC = ListTextC & "　　乙年生的人随着年岁的增长，生活力会自然增加，钱包也会越来越重。" & vbCrLf
            End If
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年生的人不论贮蓄多少钱财，都不必担心人格会因此改变，或滥用金钱。" & vbCrLf
            End If
            If PillarNames(1) = "壬" Then
                ListTextC = ListTextC & "　　壬年生的人要注意不要卷入金钱的麻烦中。" & vbCrLf
            End If
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人爱花钱，当天来当天光。" & vbCrLf
            End If
            If PillarNames(1) = "己" Then
                ListTextC = ListTextC & "　　己年生的人出手大方。" & vbCrLf
            End If
            ' The 丙 health section has no year-stem test after it. Its single paragraph is written
            ' unchanged for every year stem, and the year-stem remarks it contains are part of
            ' that fixed string.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　丙日生的人太过放纵自己，根本不会有所保留，因此型坏自己身体的大有人在。就象连续的彻夜工作、酗酒等超出极限之外的从事身体报销。" & vbCrLf & "　　丙日生的人容易惟患的疾病有心脏病、眼病、胃肠病、肺病、神经痛、妇人病等。特别是壬年出生的人，由于生命之火正面被水浇下，所以恐有重疾。此外，戊年生的人平常的身体某处会被疾病侵蚀，须多留意。" & vbCrLf
        End If
        ' For the yin stem 丁 the block tests the yin branches, listed here in the order 亥酉未巳卯丑.
        ' The order of the tests does not matter because at most one can match.
        If dayStem = "丁" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　丁字在字典中仅次于一，排在第二位，拥有特异的地位。史记、律书中记载'丁者，言万物之丁壮也'它就像树顶上枝叶茂盛的状态。" & vbCrLf & "　　古时到达征兵检查年龄的人称作壮丁，也有丁年的说法，意指男子成丁之年（二十岁），汉书、严安傅中载有'丁男被甲，丁女转轮，苦不聊生'，丁女也指成年的女子。这种旺盛的力量也是来自火性。" & vbCrLf & "　　丙丁虽同属火，但丙像太阳，而丁则像夜空中闪烁的星星，或者可说火之兄是熔炉中卷成漩涡的火花，而火之弟则是祭坛上的烛火。因此丁的性格是属干脆，内藏热情型。头脑转的快，极富进取精神，是个几近狡猾很会钻营的人。然而丁的人偶而会无法克制内在的激烈与表面的温和所引起的冲突。由于长久被他人评定为'温和的人'，自己也尽量扮演这个角色，但某个时候会突然暴露自己的冲动。" & vbCrLf
            If PillarNames(6) = "亥" Then
                ListTextC = ListTextC & "　　丁亥日生的人可以说是有安静、理性的性格。尽管周围评定他是'非常温厚的人'，但事实上在他内心却稳藏了丰富的独立心及创业发展的雄心。" & vbCrLf
            End If
            If PillarNames(6) = "酉" Then
                ListTextC = ListTextC & "　　丁酉日生的人运势的振幅太过激烈。这类人最好避免以自我为中心，彻底当一个配角或参谋，如此可以确实提升自己的运势。" & vbCrLf
            End If
            If PillarNames(6) = "未" Then
                ListTextC = ListTextC & "　　丁未日生的人在丁中具有特别开放的性格，他会把心中所想的话直言不讳的侃侃道出，就算如此，他仍能因守强的运势，是个安心的人，有嗜酒的倾向。" & vbCrLf
            End If
            If PillarNames(6) = "巳" Then
                ListTextC = ListTextC & "　　丁巳日生的人更扩大了火性所具有的双重人格。虽然外表看似柔和，但内心却充满猜疑和嫉妒。平日最好不要依仗自己的权威大放厥辞。" & vbCrLf
            End If
            If PillarNames(6) = "卯" Then
                ListTextC = ListTextC & "　　丁卯日生的人因不擅长处理利害关系，所以常在不知不觉中伤害别人。自己不但在精神上容易沮丧，就连肉体也不很强健。运势当然也不强。" & vbCrLf
            End If
            If PillarNames(6) = "丑" Then
                ListTextC = ListTextC & "　　丁丑日生的人受平稳的运势之惠，除了拥有丰富的表现力外，对金钱应该也很执著。" & vbCrLf
            End If
            ' As in the other blocks, an unrecognised Gender2 leaves this label with no paragraph
            ' after it.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这型男性会使恋情持久，他不象丙以瞬间的爆发力来决定恋爱的胜负，一旦他对某一个女性萌生恋情，就会像炭火般，自内心持续热力，火苗很难消失，他的恋情也不是以肉欲为起点，而是着重于和对方心灵相通的喜悦，就算是个短短的约会，如果能眉目传情即以心满意足。" & vbCrLf & "　　丁日生的男性相信一种神秘的缘份，十分重视彼此的邂逅，象在无意中进入的咖啡厅中巧遇女服务生，他也会有命中注定的感觉，此外会深受占星术书中的暗示所影响，这些特征都与动物性的本能相结合。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　丁日生的女性具备了温柔与可爱的优点，既温和又保守的个性，以及安详的态度令人联想到远古时代的女性，他们习惯退居男性的身后，每当男性以'女士优先'之礼相待时,他们虽接受,但内心却很不以为然,毕竟这与她们的生活态度不合。" & vbCrLf & "　　由于火性之故，在私底下也有极其热情的燃烧方式，如果喜欢的男性在无意中让自己的衬衫沾上其它女人的口红，那麽他就惨了，他们不但在当时会怒责，就是以后也会一而再再而三的旧事重提，尽管如此，因为对对方的死心眼，所以骂归骂，终究还是离不开他。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　丁字有'烛灯'的暗示，烛火摇摇曳曳，虽然火光不大，却都是由内心发出，因此这类人多选择宗教、信仰等职业，进而在婚丧喜庆或福利事业界活跃，即使自己的职业与福利无关，也会花很多时间从事义工活动。" & vbCrLf & "　　火属艺术或学术文化的性质，因此丁的人很自然的会朝音乐、绘画、书法、花道、茶道等方向发展，如果广义的诠译艺术活动，电影界也可包括在内，世界级导演黑泽明就能把这种特性发扬光大，此外，丁的人也可考虑乐器、唱片、玩具、模型、玩偶等与趣味娱乐用品相关的事业。" & vbCrLf & "　　火的人擅长艺术或娱乐事业，但丙多是活跃于表面的艺人，而丁则适合从事幕后工作，如成为经纪人或制作人，尤其以庚年生的人最适合当协助性的经纪人，因他不会被对方或工作引入歧途，而能冷静的处理事务，由于庚在组织中有能够过全行动的暗示，所以也很适合当制作人。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　丁的人拥有一颗超越金钱的心，由于不善计较得失，反而会因金钱之事伤害周围的人。他人认为十分庞大的金额，在丁的人眼中根本不当回事，就算向人借来暂用，也会因忘记归还而造成他人的困扰。" & vbCrLf & "不过也有完全相反的例外出现，他们会对金钱十分执着，由于丁天性淡泊金钱，所以尽管执着，也还算不上是个吝啬鬼。但他们往往以'金钱不是万能'为理由，善于计算到了接近失礼的地步。" & vbCrLf
            ' Four year stems, 癸, 甲, 乙 and 壬, add a wealth sentence for a 丁 day. The 甲 and 乙
            ' branches append the same sentence under different stem names.
            If PillarNames(1) = "癸" Then
                ListTextC = ListTextC & "　　癸年生的人会常和钱结怨，卷入麻烦中。" & vbCrLf
            End If
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年生的人不会发大财，但财运很平均，一生收支平衡。" & vbCrLf
            End If
            If PillarNames(1) = "乙" Then
                ListTextC = ListTextC & "　　乙年生的人不会发大财，但财运很平均，一生收支平衡。" & vbCrLf
            End If
            If PillarNames(1) = "壬" Then
                ListTextC = ListTextC & "　　壬年生的人偶而会有潦倒的时候，但不会引起大麻烦。" & vbCrLf
            End If
            ' Health tests 癸, 己 and 丙, so a 癸 year under a 丁 day adds a line to both the wealth
            ' and the health sections.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　丁日生的人虽没有旺盛的生命，但因拥有稳重的长处，会自己照料生活，所以反而多是健康的人。这型人擅长于击退轻症小病，有心脏病的暗示，特别是狭心症或心脏瓣膜症。此外，也须注意肺炎、肋膜炎。" & vbCrLf
            If PillarNames(1) = "癸" Then
                ListTextC = ListTextC & "　　癸年生的人会背负重病。" & vbCrLf
            End If
            If PillarNames(1) = "己" Then
                ListTextC = ListTextC & "　　己年生的人有慢性轻微的老毛病。" & vbCrLf
            End If
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人很容易生病。" & vbCrLf
            End If
        End If
        ' For the yang stem 戊 the block tests the yang branches 子戌申午辰寅. A 戊 day pillar with a yin
        ' branch adds no branch sentence.
        If dayStem = "戊" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　戊是阳之土，母之大地的土，也可以说是河川边坚固堤防之土，或为车道上干硬的黄土，支撑巨木或森林，阻挡水的奔流，守护人为的通行是它的功用。" & vbCrLf & "　　戊日生的人因此很守信义，重视节操，具有伟人的风格。然而其反面则因是暴露在人前的阳性土，虽然粉饰外观，但内在却粗野暴躁，欠缺思虑。" & vbCrLf
            If PillarNames(6) = "子" Then
                ListTextC = ListTextC & "　　戊子日的运势不像寅那麽强，若能随波逐流，保持和平，或可得到意想不到的发迹。" & vbCrLf
            End If
            If PillarNames(6) = "戌" Then
                ListTextC = ListTextC & "　　戊戌日生的人很少暴起暴跌，运势平稳，但在金钱方面却有很显著的特征，那就是不论奢侈或小气，都是极端中的极端，这种偏激的态度须多留意。" & vbCrLf
            End If
            If PillarNames(6) = "申" Then
                ListTextC = ListTextC & "　　戊申日生的人特别容易强调土性坏的一面。不但欠缺思虑，且毫无 耐性，对新事物的关心要比别人强上一倍，是个好奇心极旺盛的人。" & vbCrLf
            End If
            If PillarNames(6) = "午" Then
                ListTextC = ListTextC & "　　戊午日生的人气势也过强，平日盛气凌人眼界颇高，对喜恶的感情也走极端，应试着克制自己七情的喜恶。" & vbCrLf
            End If
            If PillarNames(6) = "辰" Then
                ListTextC = ListTextC & "　　戊辰日生的人由于气势，表面上看来有自信过剩的样子，为了打肿脸充胖子，会承担自己无法办到的事，因而可能常和他人赌气冲突。" & vbCrLf
            End If
            If PillarNames(6) = "寅" Then
                ListTextC = ListTextC & "　　戊寅日生的人生来具有乐天的性格和聪明的头脑，不过若能注意自己过强的气势，在平日不要太惹人注目，时时居于配角的地位，即可减少冲突。此外戊寅组合的人有可能遇上罕见的奇事，如在电话亭中拾到巨款的大多数是这类人。" & vbCrLf
            End If
            ' The gender tests are the same as in every other block. Only the 男 and 女 literals
            ' produce a love paragraph.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这型男性对恋爱表现了极大的包容力，不得不会去拘束对方的行动，而且采取悠闲无为的态度，虽然和对方交往了一段时日，却从不想去确定她是否真的对他有意。" & vbCrLf & "　　戊日生的男性很大而化之，他们多半不会费神去记女友的生日，就算赠送礼物也已很迟钝送出，常令对方焦躁不安，但他们并非如此，而是天生不伶俐。" & vbCrLf & "　　这类男性大都采取被动的恋爱方式，甚少主动求爱，然而有些女性偏对这种悠闲自得的态度着迷不已，所以他常有机会遇到女性的追求。有时甚至会同时受两位女性的倒追，不过因其本性使然，总能不慌不忙的选择。由于这型人不修边幅也有人爱，所以很少修饰门面。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　戊日生的女性就象大地之母般，很厌恶轻率的恋情，由于非常爱面子，因而对爱情问题所纠缠而来的谣言都很警戒，惟恐它们扩大。" & vbCrLf & "　　即使在周围的交际也不会明白地表现自己的感情，很希望和人成双成对，由于不擅长主动制造和异性来往的机会，大都是以相亲的方式结婚，戊的男性和女性对此都有相同的倾向。" & vbCrLf & "　　戊的女性因好面子，如果不能确认男性的爱情，是决不会共谱恋曲的。她们虽然一派悠闲，不会引起骚动，但是恋情却非常顺利，令人不可思议，如果自己的爱情表现太过于暧昧，对方将很难明白，戊的人应该偶而开口说出爱的感受，增进彼此感情。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　戊的人天生就有安全、信用、信赖的优点，所以不论在任何行业，大都身居要位，稳固基础，承受工作重压力就是这种人的职业性向。进入信用第一的银行、保险、证券业也是戊的特征，由于戊的人对金钱不会起野性，再加上细心的理财能力，所以钱可以放心的托付给他，他决不会乱运用金钱去从事利滚利等危险的行当。因此，戊的人理所当然的在公司中担任经理或资金运用的相关职务，特别是其稳重的特性，往往能成功的长期经营事业，有许多戊的人成了政治家、事业家等大人物。戊属土性，因此与土有关的事业都适合，如农林业、土木建筑业、石材等。" & vbCrLf & "　　若与土木有关的事业最好尽可能的大规模从事，越大就会越发。" & vbCrLf & "　　土又有藏之意，所以仓库业也很合适。壬年生的人特别适合掌管金融财政，多半担任企业中的经理重任。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　土有通藏的意味，所以戊日生的人在财产上大都有相当的贮蓄，此外土又指不动产，因此颇受财运之惠。这型人多半继承大片的土地，有长期安定的利息，不需四处奔忙操劳，自然会有十分丰裕的增值。因此，他们大都出身富裕然而事实上却多属不会活用财产的人。" & vbCrLf & "由于受置不管就会增值的不动产之惠，所以戊的人也很少去考虑如何赚更多的钱，人们常说'富不过三代'，还是不要坐享其成较好。" & vbCrLf
            ' Six year stems add wealth text for a 戊 day: 丙, 丁, 庚, 甲, 乙 and 辛. Of these, 甲 and 庚
            ' also appear in the health tests below, so either one adds two year-stem sentences in
            ' this block.
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人有利用他人而储钱的才能。" & vbCrLf
            End If
            If PillarNames(1) = "丁" Then
                ListTextC = ListTextC & "　　丁年生的人多能赚大钱。" & vbCrLf
            End If
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人有可能损耗继承而来的财产。" & vbCrLf
            End If
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年生的人有努力守财的必要。" & vbCrLf
            End If
            If PillarNames(1) = "乙" Then
                ListTextC = ListTextC & "　　乙年生的人的财产大都有名无实。" & vbCrLf
            End If
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年生的人会自己努力，有将财产投入福利事业的习惯。" & vbCrLf
            End If
            ' Only 甲 and 庚 add a health sentence for a 戊 day. Every other year stem gets the
            ' general paragraph alone.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　戊日生的人看似心宽体胖，与疾病无缘的模样，事实上他的大腹中积存了疾病的种子。戊五行属中，戊要注意腹部的缘故。因此，首要留意的是胃肠病、胃癌等病。此外，也有膝下疾病或狐臭的暗示。" & vbCrLf
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年生的人应该有'自己是疾病的温床'的想法，多多节制自己。" & vbCrLf
            End If
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人似有老毛病，或是慢性胃炎。" & vbCrLf
            End If
        End If
        ' For the yin stem 己 the branch tests are 亥酉未巳卯丑. The character text is three paragraphs
        ' joined into one string, each with its own indent and line break.
        If dayStem = "己" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　己字与纪有关，意指在繁丝中理出的头绪，或是枝叶茂密中头角峥嵘的一枝独秀。因此，己给人的感觉是事物的轴心，或担任引爆剂般的中心角色。" & vbCrLf & "　　此外，己又有自己、克己等说法，可见己就是指自己本身，这和土在五行中居中心位置有关，由于阳土的戊过于强调自我主张，因此己也爱表现自己。" & vbCrLf & "　　己是阴土，意指被森林覆盖，稳藏或被农作物遮挡而看不见的地面，这些土壤可说都是用来培养植物的软土。因此，己日生的人都具有殷实农夫般的木纳及温和的品格，然而既是稳藏的土，则多半视野狭窄，颇受猜疑，如果猜疑过度会变成孤僻的人。" & vbCrLf
            If PillarNames(6) = "亥" Then
                ListTextC = ListTextC & "　　己亥日出生的人可以比作湿泥，是真正的阴土，虽然没有活泼之处，但有发明创造的智慧。" & vbCrLf
            End If
            If PillarNames(6) = "酉" Then
                ListTextC = ListTextC & "　　己酉日出生的人一看就知道个性坚强，有以自己为本位运作的倾向，然而若不退居次位，恐气势过强而造成失败。" & vbCrLf
            End If
            If PillarNames(6) = "未" Then
                ListTextC = ListTextC & "　　己未日出生的人运势的摆动太过激烈，再加上过于理智，特别容易杞人忧天，自寻烦恼。" & vbCrLf
            End If
            If PillarNames(6) = "巳" Then
                ListTextC = ListTextC & "　　己巳日出生的人初看木纳柔和，事实上却气势强硬，特别是在人际关系上容易起冲突，应该努力克制自己。" & vbCrLf
            End If
            If PillarNames(6) = "卯" Then
                ListTextC = ListTextC & "　　己卯日出生的人气势很弱，非常容易丧失体力，气力，恐遭奇祸。必须比别人加倍努力才能克服弱运。" & vbCrLf
            End If
            If PillarNames(6) = "丑" Then
                ListTextC = ListTextC & "　　己丑日出生的人不太会说话，有些阴郁的感觉，但仍具有木纳、中庸的品格，运势少有变化。" & vbCrLf
            End If
            ' The male paragraph's closing remark about a 庚 year is fixed text, not the result of
            ' a PillarNames(1) test, so it appears for every male reader with an 己 day.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　己日生的男性非常木讷，不擅长主动追求女性。对于机灵的安排的约会，利用男性气概吸引女性关心等技巧一概一窍不通，反映出耿直的恋情。不过这种性质反而激起女性的母性本能，因而意外的多有艳遇机会，这型的男性常有现成的饭菜可吃，因为许多女性会到他们的单身公寓打扫、做饭。就连当推销员时，讷讷拙言型的人一般都比话说得天花乱坠型的人绩效好，这种较为人接受的老实性格，使他们情场或商场都能创下佳绩。不过，庚年出生的人却有主动积极追求的倾向。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　己日生的女性也没有撇开自己心胸的个性，所以不太会向喜欢的男性巧妙地表达自己的感情。就因为这种羞涩，有可能使好不容易交往亲密的男友被好友横刀夺爱。" & vbCrLf & "　　尽管她们有如此拘谨的一面，但往往都会巧遇良缘，特别是甲年生的女性有望攀龙附凤。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　认真、正直、孜孜不倦地钻研一件事物是己的特性，可谓无人能出其右，就算每日重复做相同的工作也不会厌倦。一般的职务大都可以胜任，但最好从事能活用某种特定技术或机械性原理的工作。此外，因具有无名英雄的潜能，所以打字员、语言促进师、总机等专门性工作最合适，电子计算机的卡片穿孔机操作员也包括在内。" & vbCrLf & "　　研究所的技师、研究员等脚踏实地地贡献成果的职务很适合己的人。也有些人在传统工艺界发展，围棋名将林海锋就具有己的特性。" & vbCrLf & "　　如前所述，戊对土木或不动产很在行，而己则活跃于土的加工行业，如陶瓷器业、炼瓦业、耐火材料等，它们都与窑业有关，因此玻璃业也含在其中。与地下相关的职业也可列入考虑，如地铁事业、大厦管理员、停车场管理员。壬年生的人相当理智，由于他能聚精会神地勤勉工作，因此得以发挥己所具备的老实，没有人比他更适合担任金库守卫，非常值得信赖。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　尽管同属土性，戊的人较倾向花钱；而己则会专心一意地存钱。这型人既不想花大钱，也不想用小钱，很擅长节衣缩食过生活。一旦有人向己借钱，他会很巧妙地拒绝，贯彻实行金钱第一的信念。" & vbCrLf & "己的人对金钱的感觉非常出类拔萃，很长于运用资产，其能力不输银行的行员。他们很喜爱购买有奖证券或邮局的储蓄券，情愿存钱也不把钱花在无谓的游玩上。由于扎实的储蓄，赚取滚雪球式的利息，将可过个安稳的老年生活。" & vbCrLf
            ' Five year stems, 丁, 丙, 辛, 己 and 庚, add a wealth sentence. Only one of them can match
            ' on a given run.
            If PillarNames(1) = "丁" Then
                ListTextC = ListTextC & "　　丁年生的人很擅长于运用小钱，荷包很肥，买奖券有可能会中奖。" & vbCrLf
            End If
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人即使静默的待着也有好财运，十分幸运。" & vbCrLf
            End If
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年生的人有可能遭人伺机勒索。" & vbCrLf
            End If
            If PillarNames(1) = "己" Then
                ListTextC = ListTextC & "　　己年生的人很容易卷入金钱麻烦中。" & vbCrLf
            End If
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人是非常少有的例外，花钱非常大方，喜欢请客让周围的人同乐。" & vbCrLf
            End If
            ' The health tests for an 己 day cover 乙 and 辛. A 辛 year therefore adds lines under
            ' both wealth and health.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　己日生的人看起来动作迟钝，或气色很差，谈不上健康的模样，但他却有很好的抵抗力，对抗病魔也有韧性。己的共通疾病是肠的问题。肠膜炎、肠癌等是最需要注意的疾病。此外，可能也有蛔虫的烦恼。其他尚有肝脏病、神经痛等暗示。" & vbCrLf
            If PillarNames(1) = "乙" Then
                ListTextC = ListTextC & "　　乙年生的人恐怕有大病的危险。" & vbCrLf
            End If
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年生的人可能为久病不愈的大肠炎所苦。" & vbCrLf
            End If
        End If
        ' The 庚 block differs from the others in its wealth section, which has no year-stem test
        ' at all. Its single paragraph is written for every year stem, so wealth output for a 庚
        ' day depends on dayStem alone.
        If dayStem = "庚" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　庚是阳之金，意指藴藏在地中含有丰富金属的矿石，庚的人因此拥有如矿石般的刚直性格，此外经过锻炼，打铁成钢可制成刃的锋利快刀就是庚的特性，不过就像剃刀一样，虽然锋利却稍嫌单薄。或许因为如此，庚日生的人在人品上有其保守的一面，然而不可思义的是世人却给他超越实力的高评价。不过，庚的人熟知自己的缺点，为了配合世人的评价异常努力，所以实像和虚像之间并无很大的差距。" & vbCrLf & "　　庚的人在无意识中不断地锻炼自己可能是与生俱有的宿命使然吧！" & vbCrLf
            ' The yang branches are tested again, as 庚 is a yang stem.
            If PillarNames(6) = "子" Then
                ListTextC = ListTextC & "　　庚子日生的人是个头脑好的硬汉子，可惜自己无法随心所欲的行动。" & vbCrLf
            End If
            If PillarNames(6) = "戌" Then
                ListTextC = ListTextC & "　　庚戌日生的人初看很温和、虚弱，事实上内心却如军人般严肃、顽固，横冲莽撞。由于率性的突变过多，眼前不断会有挫折的危险。" & vbCrLf
            End If
            If PillarNames(6) = "申" Then
                ListTextC = ListTextC & "　　庚申日生的人是轻率的新潮人物，但运势强劲，欲求比别人多，而回报的却是常招盗难。" & vbCrLf
            End If
            If PillarNames(6) = "午" Then
                ListTextC = ListTextC & "　　庚午日生的人易于和人亲和也易于分离，永远不会只待在一个地方，然因运势平稳，这种性格不会招致灾祸。" & vbCrLf
            End If
            If PillarNames(6) = "辰" Then
                ListTextC = ListTextC & "　　庚辰日生的人自信自满，会强制进行事物，由于精力过剩，往往引起无谓的冲突。不过由于运势够强，刚好足以克服这种缺点。" & vbCrLf
            End If
            If PillarNames(6) = "寅" Then
                ListTextC = ListTextC & "　　庚寅日生的人有乐天、活泼的长处，然而运势却不若自己想象的那么好，所以不可心又有轻蔑，要切记时时努力。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　庚日生的男性有十足的男性气概，外形属肌肉型硬汉，性格则硬如钢铁，从抽烟的方式、步行的方式，以至饮酒的方式，无一不充满'冷漠男子'的气质，非常性感，因此，身边始终有不少仰慕者，甩都甩不掉。就算不是肌肉型男子，他们的内心大概也都真率，可以说一根肠子通到底，所以不喜欢细水长流式爱情是他们的特征之一。" & vbCrLf & "　　这型男性的内心还藴藏了另一个特色，那就是一旦对方举止太过亲密时，他会立刻甩掉他。如果激怒了他，他才不管是否美如天仙，照样抱以老拳。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　这型女性的性格颇厉害，凡事讲求一板一眼，对于粗枝大叶型的男性不假以颜色。男方如果不及时赴约，必须及早电话联络，他本人也是如此，不能忍受对方的散漫、邋遢。" & vbCrLf & "　　由于他是用这麽挑剔的眼光挑选对象，一旦决定了爱的对象，当然会严格的培育两人之间的爱情。自己的感情既定，就不准对方变心。" & vbCrLf & "　　如果对方的身上沾有香水味，或接到奇怪的电话，庚日的女性常会逼对方到令他畏縮的地步，因为她自己分得很清楚，所以也没有同时和两人谈恋爱的本领。就算她真的爱上了别人，也会和现任男友完全结束才另起炉灶。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　庚年生的人反应灵敏，头脑敏锐，特别适合从事警察、检察官或与防卫相关的工作。从警戒完备这点来看，很容易令人联想到保镖。日本影视界有名的男演员丹哲郎和渡哲也都是庚日生的人，而他们所扮演的刑警或保镖角色使他们多年来一直深受影迷喜爱。" & vbCrLf & "　　由此看来，庚的人适合在官场，技术方面或金属工业界等特别坚实的行业中从事工作。庚属金性，因此可考虑以钢铁业为首的金属、造船、车辆、动力机械、电机等事业。就算不在上述关系的公司工作，也可适当的转职，例如原本在木材关系的职位，一旦调往钢铁部门，会开始有异于往常的活动。从金属的意味而言，刃物也包括在内，所以庚也适合从事外科医生或齿科医生等职业。" & vbCrLf & "　　甲年生的人易成领导，会是个严厉的上司，就算当老板，也不是个温情主义的老板，一切会以军事化的方式统领。" & vbCrLf
            ' No PillarNames(1) tests follow the wealth paragraph in this block. The year-stem
            ' remarks inside it are fixed text.
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　庚虽属金性，却不爱死存钱，性格耿直，重视义气，就算倾囊付出，也要帮助他人，不为钱拘束。假设自己手头不便，也会向别处借钱以救人急。因此，与财运缘浅，如果自己不留意，根本不会拥有大量的金钱。不过这就是庚日生的人的特征，一旦压抑它，恐会失去性格上的一大优点，只要稍稍收敛一些过于勉强的交际应酬就无大碍。庚日生的人当中要属巳年的人最幸运，因已有财产的意味。丙年生的人不太会分好坏，火性不擅长储钱，所以没有财力。此外，经过笔者实际的调查，发现辛年的人全是'吃、喝、赌、买'游戏人间的人。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ' Health is the only section in the 庚 block that reads PillarNames(1), and it does so
            ' only for 壬 and 丙.
            ListTextC = ListTextC & "　　庚日生的人肌肉发达令人联想起了发条的肌肉，应该很有健康美才对，然而'金'是主管肺脏、四肢、鼻、骨一旦健康受损，立刻障凝四起，除了有肠膜炎、肠结核等暗示外，还有肺炎、风湿症等须要提防。" & vbCrLf
            If PillarNames(1) = "壬" Then
                ListTextC = ListTextC & "　　壬年生的人稍有轻微的老毛病。" & vbCrLf
            End If
            If PillarNames(1) = "丙" Then
                ListTextC = ListTextC & "　　丙年生的人则有大病的暗示。" & vbCrLf
            End If
        End If
        ' For the yin stem 辛 the block tests the yin branches 亥酉未巳卯丑 for the day-pillar sentence.
        If dayStem = "辛" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　辛是阴之金，因此它比庚更能表现金的严厉。辛原是指罪人，由于它在秋决时又代表了斩人的刃物，所以给人狠毒的感受。" & vbCrLf & "　　庚就像铁矿石般原始，但辛却象征经过琢磨，精制的贵重金属或珠玉，呈人工加工的状态。若和铁矿石相比较，辛较温和；就连同样提倡正义，公理的金的性格而言，辛也给人较平稳，聪明的感觉，以这种严厉、温和相对立的两个要素为根底的辛，应可看出自己颇乱的兆头，那就是破坏、改革的暗示。庚通更、辛通新，经过后来的整理，可发现辛本年的事变特别多。此外，辛年出生的人除了私人性的世事变化无常外，也象征扮演改革时代的角色。" & vbCrLf & "　　辛日生的人可比喻作沙金，仅管外表柔弱，内在却暗含坚硬，很擅长带刺的嘲讽，多是毒舌家。由于阴气之故，易造成偏颇的个性，但偶而也会采取断然的行动，一旦这种行动力表现得过强时，会成为'齐迫'型的人物。" & vbCrLf
            If PillarNames(6) = "亥" Then
                ListTextC = ListTextC & "　　辛亥日生的人初看很浮动，其实相当踏实、理性，颇能体会中庸之道。" & vbCrLf
            End If
            If PillarNames(6) = "酉" Then
                ListTextC = ListTextC & "　　辛酉日生的人就是人们所害怕的'辛酉'组合，这一年多半都曾发生过改革或事变，辛酉人尽管嘴上不说，但内心却有'自己才是世界的中心'的意识，凡事都以自我本位行动，运势异常强劲自是不待言之。" & vbCrLf
            End If
            If PillarNames(6) = "未" Then
                ListTextC = ListTextC & "　　辛未日生的人多有外观和内在相反的倾向，有的是看似保守却充满动力，也有的是看似行动派却畏缩多虑。" & vbCrLf
            End If
            If PillarNames(6) = "巳" Then
                ListTextC = ListTextC & "　　辛巳日生的人爱疑虑、猜忌，性格十分曲折。" & vbCrLf
            End If
            If PillarNames(6) = "卯" Then
                ListTextC = ListTextC & "　　辛卯日生的人很难表现自己好的一面，如知性、美意识或内在稳藏的坚强，运气始终衰败。" & vbCrLf
            End If
            If PillarNames(6) = "丑" Then
                ListTextC = ListTextC & "　　辛丑日生的人看起来似简单，只会稳忍服从，但事实上他也有很好的行动力。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            ' The male love text is built by three consecutive appends rather than one expression.
            ' The result is identical, and the statement order fixes the paragraph order.
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这型的男性颇阴郁，就算自己喜欢的女性出现，他也不肯表白自己心意的倾向很强烈。由于他不会沉溺于爱中，所以在谈恋爱时，会优先考虑'爱会使我向上吗？'或'爱情与人生的目标有何关系？'等理论。因此，他十分受喜欢穷根究理的女性吸引，特别是倾心于坚持自我主张的职业女性。" & vbCrLf
                ListTextC = ListTextC & "　　这种男性根本上否定母性，强调自我存在的意义，本能上对爱不置评价，面对恋人时也是以清醒的眼光去观察。" & vbCrLf
                ListTextC = ListTextC & "　　偶而他会以完全陌生的第三者般的态度，去对待交往已久的恋人，甚至出口讽刺人，使对方怀疑他是否真心而冷却感情。不过，辛日生的男性决不会忘记对方的生日，当天一定致赠礼物，以表示自己一丝不苟。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　辛日的女性很迷度量大或头脑好的男性，只要能以相当程度的知识谈相当的话题的人就没问题，她会视和自己同程度的男性为傻瓜，不能令她满意。因此，比起能够包容好的顽固和尖锐的男性，还不如完全不把它们当回事的大度量型男性来得合适。" & vbCrLf & "　　由于温柔和贯彻始终的恋爱方式使然，她们的恋情不会被引入歧途，只有能肯定自我才华，胸怀大度的男性才是辛日女性的恋爱、结婚对象。有时可能会和自己父亲年龄差不多的男性坠入情网。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　辛和庚一样具有金的敏锐特质，不过辛属阴，因此它的敏锐较有粘着力。若要发挥这种特性，可考虑教育界、编辑界或文艺界。庚暗示铁或重工业，而辛则意味精密机械、化学机械、计算机械、光学机械等轻、细工业，此外，铝等轻金属或非铁金属业也很适合辛的性格。" & vbCrLf & "　　辛的人应往金属加工溶接、电镀、金属杂货的制造、贵重金属装饰等业界发展，非常容易发挥所长。虽然辛给人硬物的印象，但丙年出生的人却有柔软的一面，就算当警察，也多半是牵老年人过马路或给儿童们观赏交通安全卡通漫画的女警。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　辛与庚同属金性，所以也重视正义，让义理，不过，庚太过正直，辛就比较能够融通。他和不善钱的庚不同，很有些小技巧营利。像在不动产方面就很能发挥所长。便如分租公寓，或在小小的空地上能自动贩卖机，颇能掌握要领，有受金钱之惠的暗示。自己若不直接经营生意，也会借钱给他人赚取利息，头脑非常灵活。" & vbCrLf
            ' Only 戊 and 癸 years add a wealth sentence for a 辛 day. Text inside those sentences
            ' that names other stems is fixed wording and is not tested.
            If PillarNames(1) = "戊" Then
                ListTextC = ListTextC & "　　戊年生的人有'土中金'之意，应该会储蓄，不过土吉金就如庭院中出现鲨鱼一样，未必是不可能实现的梦。这型的人有可能在前代先人的收藏中，发现价值连城的古画。" & vbCrLf
            End If
            If PillarNames(1) = "癸" Then
                ListTextC = ListTextC & "　　癸年生的人就没有这么好运了，有时可能会自陷绝境，或背负巨债。丁年生的人也常会卷入金钱的麻烦中而欲哭无泪。" & vbCrLf
            End If
            ' Health for a 辛 day tests 丁 and 癸. A 癸 year matches here and in the wealth test
            ' above, giving two extra sentences.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　辛日生的人给人的印象是精干瘦削，欠缺体力，谈不上是非常健康，但比起戊或己的人却要好得很多。" & vbCrLf
            If PillarNames(1) = "丁" Then
                ListTextC = ListTextC & "　　丁年生的人应以健康第一为目标，不要勉强的赚钱，因为一旦生病的话，赚来的钱都会泡汤了。此外，即使失礼也要固守健康，千万别大意。" & vbCrLf
            End If
            If PillarNames(1) = "癸" Then
                ListTextC = ListTextC & "　　癸年生的人就像图书中的猴子一样，也难怪容易生病苦。" & vbCrLf
            End If
        End If
        ' For the yang stem 壬 the general character text is one paragraph, and the day-branch
        ' tests cover the six yang branches.
        If dayStem = "壬" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　壬是阳之水，有滔滔大江之势，得天独厚的雄才大略使壬的人能毫无顾虑地横扫世间。巧妙处理人际关系的能力无人出其右，在营业或外交场上得意自是理所当然。由于反应灵敏一拍就响，所以很快的就跟上对方的步调。" & vbCrLf
            If PillarNames(6) = "子" Then
                ListTextC = ListTextC & "　　壬子日生的人就象浩浩荡荡的河水般运势极强，但因为过强，喜欢卖弄权威招人厌恶，无法圆滑的运用人际关系。" & vbCrLf
            End If
            If PillarNames(6) = "戌" Then
                ListTextC = ListTextC & "　　壬戌日生的人可谓一帆风顺，由于自己行善也要别人不可作恶，因此常爱多管闲事，气势过强是其缺点。" & vbCrLf
            End If
            If PillarNames(6) = "申" Then
                ListTextC = ListTextC & "　　壬申日生的人顺流前进势如破竹，对任何事都想尝试，极具积极性，然而有时却会被误解为轻率。由于天生的运势极强，若能加上刹车，勿冲过猛就非常好了。" & vbCrLf
            End If
            If PillarNames(6) = "午" Then
                ListTextC = ListTextC & "　　壬午日生的人虽然头脑转动得很快，但却欠缺思想，尽管性格若即若离，运势却算平等。" & vbCrLf
            End If
            If PillarNames(6) = "辰" Then
                ListTextC = ListTextC & "　　壬辰日生的人极具自信地闯荡人世，运势虽然平稳，但恐有滥用金钱之处。" & vbCrLf
            End If
            If PillarNames(6) = "寅" Then
                ListTextC = ListTextC & "　　壬寅日生的人一生顺运，性格也很乐天，然而运势尽管平顺，却未能如预期般得到丰硕的成果。" & vbCrLf
            End If
            ' The gender rule is unchanged: exactly "男" or "女" selects a paragraph, and anything
            ' else leaves the label bare.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　这型男性有知性的魅力，稍带忧郁的气质很受异性的欢迎。凡是追求他的女性，他一概来者不拒，一个星期可能和七个人约会。此外，因他具有果敢的行动力，所以也常会主动邀约他人。" & vbCrLf & "　　壬日男性很擅长'一夜风流'，从吃饭、饮酒到饭店这一个过程视以知性的背景，制造了绝妙的气氛，使他们无往不利。由于自由的恋爱观，使他们甚少有从一女性而终的心态。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　壬日女性也十分具有知性的魅力，就象盛开的玫瑰般艳丽属阳性活泼型。个性积极，喜欢引导男性，对方若是老实人，就会成为相配的一对。对这型女性而言，男性必须懂得'画眉'之乐。" & vbCrLf & "　　因此，能在自己身边从事助手性工作或扮演秘书角色的男性较受这型女性的喜爱。因属阳性，在和异性交往时十分开放，这个人现在喜欢谁，周围的人一看便知，心中根本藏不住秘密。不过，尽管她的异性观很开放，却不是指她沉溺于官能的欲望，而是她的脑子转变得很快，恐怕不会执着于一人身上。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　壬日生的拥有水流的快速与智慧，壬的职业运就潜在这性质当中，由于智慧的凝聚，因此壬的人适往需要丰富点子或创造力的企划、文案部门发展。再加上他能机敏的判断状况，在一瞬间取得灵感，所以设计师或文案撰稿员等职业是非壬莫属，而企划部或宣传部更是需要他的头脑。" & vbCrLf & "　　这型的人也很擅长教育、文化、艺术等方面，能够发挥独一无二的创造力。特别是壬全身洋溢着智慧，若当学者或研究者必能提供一流的成果，他们多半不会关在研究室中默默发表成绩，而是活跃于与舆论传播界，倾向于领导某种团体理论。在公司或组织中壬多从事研究部门。水也象征流通，因此壬的人也有因为利用这个特性而成功的开创事业的例子。" & vbCrLf & "　　壬有大河的暗示，所以水利或水方面的职业也很适合。壬年生的人最能发挥壬日生的本能，虽然运势过强恐会脱轨，但因其一身本领的优点超群，因此在任何行业都能如鱼得水的活跃。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ListTextC = ListTextC & "　　壬的本质是如流水般运用、流通金钱。因此壬日生的人擅长于活用资金，钱上滚钱。由于这型人能在脑中迅速盘算钱的去路，确知多少年后能有多大的财产，所以尚无人比他更正确地培育金钱。" & vbCrLf & "　　壬日生的人有数字概念，头脑转的快，点子又多，单单运用利息，恐怕无法获得满足。因此这型人常在流动快速的股票市场上决胜负。不过，点子不一定都能奏效，所以壬的人若不注意，将会过度相信自己的脑袋而招致失败。一心想站在时代的前端，而大量投资开创事业，终致基础崩溃，最后落得一无所有是壬常见的现象。" & vbCrLf
            ' Only 辛 and 戊 years add wealth text for a 壬 day.
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年出生的人财运很好，有可能遇上大的财运，在街角捡到巨款的多是这型的人。" & vbCrLf
            End If
            If PillarNames(1) = "戊" Then
                ListTextC = ListTextC & "　　戊年生的人虽然没有灵敏的金钱感觉，但只要不奢侈，大都衣食无虑。" & vbCrLf
            End If
            ' Health for a 壬 day tests 戊 and 甲. A 戊 year therefore adds both a wealth sentence and
            ' a health sentence.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　水是知性的代名词，因此壬日出生的人平日就对健康管理十分注意。不过，自古以来水和性就有很深切的关系，所以要对该方面非常警戒。" & vbCrLf
            If PillarNames(1) = "戊" Then
                ListTextC = ListTextC & "　　戊年生的人须注意泌尿系统的疾病、性病等。" & vbCrLf
            End If
            If PillarNames(1) = "甲" Then
                ListTextC = ListTextC & "　　甲年生的人有讨厌的老毛病，很可能是关节炎或眼病。" & vbCrLf
            End If
        End If
        ' The final block, for the yin stem 癸, tests the yin branches. Like the 丙 block, it writes
        ' a health section with no year-stem test.
        If dayStem = "癸" Then
            ListTextC = ListTextC & "性格：" & vbCrLf & "　　癸有测量之意，水之阻的癸是指隆冬之时，草木枯萎一望无际，因而便于测量。" & vbCrLf & "　　有别于壬的大河性格，癸是指小溪，水沟的细细水流、池沼混浊的水，或在草木叶上栖息的露水。壬可以说是表现之水，而癸则是底层的深水，水的表面尽管明亮，但光线却很难射入水底，因此癸的人在内心深处始终稳藏了神秘的性格。" & vbCrLf & "　　癸日生的人性情平等、顺从，重视默默的努力，但是当努力不为人接受时，忍耐到极点后会爆发怒气。由于善于察言观色，并加以协调配合，因而有旺盛的服务精神。" & vbCrLf
            If PillarNames(6) = "亥" Then
                ListTextC = ListTextC & "　　癸亥日出生的人会使四周充满柔和的气氛，但是这种柔和却有别于举止的温和，因其本人具有十分的自信，满怀征服天下的气概，有过度自信的倾向。" & vbCrLf
            End If
            If PillarNames(6) = "酉" Then
                ListTextC = ListTextC & "　　癸酉日生的人属默默奋斗型，由于耐力不够，一旦马马虎虎行事，反而为自己招来不少麻烦。" & vbCrLf
            End If
            If PillarNames(6) = "未" Then
                ListTextC = ListTextC & "　　癸未日生的人初看粗枝大叶，事实上头脑极慎密，本人对此也有十分的自信，有玩弄权谋术数的倾向。" & vbCrLf
            End If
            If PillarNames(6) = "巳" Then
                ListTextC = ListTextC & "　　癸巳日生的人内藏相当的能力，不但能忠实的完成交付的任务，而且还能更进一步的发扬光大，极富独立性。" & vbCrLf
            End If
            If PillarNames(6) = "卯" Then
                ListTextC = ListTextC & "　　癸卯日出生的人才智兼备，本事十足，性格上讨厌流于俗事，喜爱美的事物。宁愿把时间花在美术馆中欣赏佳作，也不愿在商场上尔虞我诈。" & vbCrLf
            End If
            If PillarNames(6) = "丑" Then
                ListTextC = ListTextC & "　　癸丑日生的人外表看起来稍嫌阴郁、安静，事实上内在却正相反，属于活泼，行动派不过行动过头时，反而会引起问题。" & vbCrLf
            End If
            ' Male text is again assembled by three separate appends whose order sets the order of
            ' the paragraphs.
            ListTextC = ListTextC & vbCrLf & "恋爱：" & vbCrLf
            If Gender2 = "男" Then
                ListTextC = ListTextC & "　　癸日生的男性有虚弱的一面，而它使恋情有了复杂的阴影。因为这虚弱在女性眼中成了无上的魅力，在'想保护'他的感情驱策下，进而缔结恋情是常有的事。" & vbCrLf
                ListTextC = ListTextC & "　　这型男性不会直接示爱，他把认识的女性全当成女友看待，多少有一点'沉默寡言'的倾向。" & vbCrLf
                ListTextC = ListTextC & "　　癸日的男性对异性的追求很热衷，有时会对异性纠缠不休。此外，这型人也有官能倒错的倾向，有时会性倒错而想成为女性。" & vbCrLf
            End If
            If Gender2 = "女" Then
                ListTextC = ListTextC & "　　癸日的女性全身洋溢着妩媚，很能掌握男性的心理，就象一朵在日荫下绽开的花，充满了神秘的魅力。许多男性为了想一睹她的神秘而骚动不已，她常会被视为性的对象。由于他本人也颇沉溺于性的享乐，所以多是官能性的恋爱。这一类的女性在办公室中谈恋爱的机率很大，而这种避人耳目的交往常会演变成肉体的关系。" & vbCrLf
            End If
            ListTextC = ListTextC & vbCrLf & "职业：" & vbCrLf
            ListTextC = ListTextC & "　　癸意味着地下水，因此他不会在人们看到的地方活动，而是在某个深处朴实工作，有许多保守的研究者是癸日出生的，他们不是爱女学生欢迎的王牌学者，而是朴实的累积成果。" & vbCrLf & "　　由于洞察力非常敏锐，很适合参谋工作，在团体中如果立他为副领袖，可以发挥智慧推展许多活动。在公司或组织中，癸型的人都擅长订定计划，并会完美的达成任务，加上他十分擅长于预先准备好各方面有利的话而圆满达成交涉，因此多活跃于幕后，成为所谓的谋士。" & vbCrLf & "　　水的流通也意味钱的流通，五行中土是不动产，而金则为动产。依此看来，癸很适合往金融业发展。此外，若论流通，人来人往的百货公司、超级市场、交通业、旅游业等也非常合适。" & vbCrLf & "　　癸的人特别擅长对人服务，因而介绍人、顾问、贩卖报纸等以服务为主体的行业全部都很适应。特别是甲年生的人最能发挥癸的服务性，饭店业、理容业也是这型人的得意业。" & vbCrLf & "　　服务业中凡是利用水性的行业如咖啡厅、酒吧点心店、餐厅、小吃店等都没问题。清凉饮料、牛奶、酒类业更是没话说的适合。此外，需要大量水的温泉、浴场、洗衣店等也是癸可选择的行业。水也可广义的解释成液体，因此也可考虑石油、汽油贩卖等相关职种。然而癸也有强烈的性暗示，将服务与性组合时，可联想而知，癸的人有很大的机会往性生产业发展。" & vbCrLf
            ListTextC = ListTextC & vbCrLf & "财运：" & vbCrLf
            ' Four year stems, 丁, 庚, 辛 and 己, add a wealth sentence for a 癸 day.
            ListTextC = ListTextC & "　　癸也属水性，有很好的洞察力。这型人多勤勉努力，不靠洞察力或先见力。也能够聚集努力的结晶，拥有钱财或不动产。赚得快花得快是人之常情，但这型的人却例外，钱财一旦到手，就会慎重、踏实的处理。" & vbCrLf & "例如在公司举办的'意见竞赛'中夺魁而得到的奖金，癸的人会把它存起来当成结婚资金，决不会把它用在吃喝上。想来这型人深知'聚沙成塔'的各种滋味，知道钱的好处多多。除了正式的工作外，他们多半也尝试各种打工增加副收入" & vbCrLf
            If PillarNames(1) = "丁" Then
                ListTextC = ListTextC & "　　丁年生的人天生一张扑克脸，很会赌博。" & vbCrLf
            End If
            If PillarNames(1) = "庚" Then
                ListTextC = ListTextC & "　　庚年生的人就算不甚努力，也会有很好的财运。" & vbCrLf
            End If
            If PillarNames(1) = "辛" Then
                ListTextC = ListTextC & "　　辛年生的人则运用自己的才能，钱财方能到手，自我满足的要求很强。" & vbCrLf
            End If
            If PillarNames(1) = "己" Then
                ListTextC = ListTextC & "　　己年生的人若不慎重金钱，将会有大伤害，不要轻信他人的甜言蜜语。" & vbCrLf
            End If
            ' No PillarNames(1) test follows. The health paragraph's remarks about particular year
            ' stems are fixed text, written the same for every year.
            ListTextC = ListTextC & vbCrLf & "健康：" & vbCrLf
            ListTextC = ListTextC & "　　癸位居十干之末，从健康运来看，已呈疲劳的状态。不过，他同时又孕育十干之首的甲，所以内含精力。尽管外观虚弱，但仍有十分强的健康运。" & vbCrLf & "　　癸中要属己年和乙年生的人最须留意，不要太过勉强自己，一旦觉得疲劳，应立刻休息。" & vbCrLf & "　　概括来说，癸的人较容易惟患肾脏系统的疾病。面呈黑色的人更须特别注意。" & vbCrLf
        End If
        ' This runs whether or not any stem block matched. Since each paragraph already ends with
        ' vbCrLf, it leaves an empty line after the report, so whatever text is joined after
        ' ListTextC starts separated from it. With no match, the string is just the heading
        ' followed by this blank line.
        ListTextC = ListTextC & vbCrLf
    End Sub
End Module
