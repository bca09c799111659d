Partial Module HexagramFortune
    ''' <summary>
    ''' Writes one reading into ReportText. The reading is chosen by the pair PillarNames(1) and
    ''' PillarNames(7), and an hour line is added from PillarGanZhi(4). PillarNames(1) is tested
    ''' only against 己, 庚, 辛, 壬 and 癸. Each of those is tested against all ten stems in
    ''' PillarNames(7), which makes the fifty blocks below (5 × 10). If PillarNames(1) holds any
    ''' other value, or anything other than exactly one of these characters, no block matches.
    ''' Nothing here clears ReportText, so it then keeps whatever it held before the call.
    ''' </summary>
    Public Sub BuildFortune()

        ' These are plain If blocks, not ElseIf, and there is no Exit Sub, so all fifty conditions
        ' are tested on every call. Only one block can fire because no two blocks test the same
        ' pair. If a pair were ever repeated, the later block's "=" would discard the earlier
        ' block's text. String "=" treats a Nothing entry as an empty string, so a Nothing stem
        ' matches no block instead of raising an error.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "甲" Then
            ' This line uses "=" rather than "+=", so it starts the report afresh. Every line
            ' after it in the block appends, so it has to stay first or the appended text would be
            ' wiped. The title is always two characters: either a one-character name plus 卦, or a
            ' two-character name without 卦. Titles repeat across pairs, so the stem pair
            ' identifies a reading and the title line alone does not.
            HexagramFortune.ReportText = "复卦" & vbCrLf
            ' At most one of these six lines is appended, because all six compare the same value
            ' against different strings. All six begin with 甲, the stem tested in PillarNames(7).
            ' In the sixty-pair cycle, 甲 combines only with 子, 寅, 辰, 午, 申 and 戌, so the six cases
            ' cover every valid pillar with that stem. If PillarGanZhi(4) carries another stem, or
            ' is Nothing, no hour line is written and the title runs straight into the blank line
            ' before 判断.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then HexagramFortune.ReportText += "甲子时：天隆星－天街走马－一生心志，非常活动。" & vbCrLf
            ' Hour lines are built as pillar + 时 + full-width colon, then star, image and meaning
            ' joined by the full-width dash. Splitting on an ASCII ":" or "-" will not separate
            ' the parts. Consecutive pillars share a star: 甲子 and 甲寅 both get 天隆星, 甲辰 and 甲午 get
            ' 天财星, and 甲申 and 甲戌 get 天蛩星. The same pairing runs through every block.
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then HexagramFortune.ReportText += "甲寅时：天隆星－枯苗过旱－穷困之命，更多凶灾。" & vbCrLf
            ' With PillarGanZhi(4) = "甲辰", only this hour test is true, so the report reads 复卦,
            ' then this line, then the verdict. Every hour line opens with a four-character
            ' prefix: the two-character pillar, 时 and a full-width colon. A three-character star
            ' follows, so the image always starts at index 8. Here 雪里枯松 fills indexes 8 to 11, the
            ' dash sits at 12 and the meaning starts at 13.
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then HexagramFortune.ReportText += "甲辰时：天财星－雪里枯松－境况清贫，志气坚定。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then HexagramFortune.ReportText += "甲午时：天财星－高柳鸣蝉－有贵人提拔，大有作为。" & vbCrLf
            ' The image 月照寒潭 comes back under 庚癸 癸卯, 壬戊 戊申 and 癸壬 壬申. Each time the star differs
            ' and so does at least part of the meaning. An image alone therefore does not identify
            ' an hour line, any more than a title identifies a reading.
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then HexagramFortune.ReportText += "甲申时：天蛩星－月照寒潭－失意之时，自有人来扶助。" & vbCrLf
            ' "=" compares the whole string. A value such as "甲戌 " with a trailing space, or any
            ' longer text that merely starts with the pillar, matches none of the six tests. The
            ' report then gets no hour line, just as it does for a pillar with another stem.
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then HexagramFortune.ReportText += "甲戌时：天蛩星－寒鱼依草－寄人篱下，难望出头之日。" & vbCrLf
            ' The leading vbCrLf puts one blank line between the title (or hour line) and 判断. With
            ' an hour line, the finished text has 27 lines: title, hour line, blank, 判断, verdict,
            ' blank, pattern name, two verse lines, and then six groups of blank, heading and
            ' verse. Worked count: 5 + 4 + 6 × 3 = 27. The text ends with vbCrLf, so splitting on
            ' vbCrLf gives 28 pieces and the last one is empty. Without an hour line every later
            ' line moves up by one (26 lines), so code that locates 判断 by position instead of by
            ' its text picks the wrong line.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命逆行反照，为人自是不拘，作事有始无终。不容情，少通融。夫妻难和，子息宜迟。双手自相扶，六亲不得力。见贵人有缘，钱财无分。与朋友交，赔酒贴钱，背后只落得冷言冷语。用功不赏，救世无恩。千件事当心，算来都是命。" & vbCrLf
            ' A reading is assembled from at most four strings: title, optional hour line,
            ' verdict, and this verse block. The pattern verse, whose name ends in 格, is two lines
            ' of four phrases. Each of the six section verses is a single line with its phrases
            ' joined by the full-width comma. The headings 基业, 兄弟, 行藏, 婚姻, 子息 and 收成 appear in
            ' this order in every block, so anything that reads them back can rely on the order.
            HexagramFortune.ReportText += vbCrLf & "池长双莲格" & vbCrLf & "平生未得利名全，藕出深泥长碧莲，鸳浴深波分散早，雁飞秋浦别来联。" & vbCrLf & "人言子结秋光老，我道花开晚节坚，行到桃源流水处，绿杨影里任牛眠。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "平地乘龙上碧霄，家乡南北路迢迢，好培善福来因果，指日长安路不遥。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋风雁过空遗影，星照危楼一只飞，夜静和平明月冷，凄然独立在渔矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "好将心事重开发，禄计千钟福自然，善念与天相契合，无灾无害亦前缘。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一鼓瑶琴弦断却，还须再鼓韵方和，满塘鸥鹭群然在，放下琵琶唱楚歌。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春暮一枝花影下，多郎无女一生闲，天姿清微如松柏，窗下梅花影正寒。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "春暖园林桃李放，岂期一夜雨和风，依然不记南柯梦，梦入华胥逐景中。" & vbCrLf
        End If

        ' 己乙 gives 升卦, the same title as 壬乙 in the 壬 group. That is the only title shared between
        ' two different PillarNames(1) groups.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "乙" Then
            ' Inside this module, the unqualified ReportText names the same member as
            ' HexagramFortune.ReportText in the first block, so the two spellings used throughout
            ' are interchangeable.
            ReportText = "升卦" & vbCrLf
            ' 乙 is a yin stem, so its six possible hour pillars use 丑, 卯, 巳, 未, 酉 and 亥. Every
            ' yin-stem block below uses this set, and every yang-stem block uses 子, 寅, 辰, 午, 申 and
            ' 戌.
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then HexagramFortune.ReportText += "乙丑时：天进星－衣锦涂炭－得意之时，须防祸患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then HexagramFortune.ReportText += "乙卯时：天进星－高山暮云－志高气傲，难得安闲之日。" & vbCrLf
            ' 天蛊星 also appears under 己辛 for 辛酉 and 辛亥 and under 己壬 for 壬辰 and 壬午. Star names are
            ' reused across stems and across blocks, so a star never tells which reading or which
            ' pillar produced a line.
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then HexagramFortune.ReportText += "乙巳时：天蛊星－夜行待月－暮年交运，不可性急。" & vbCrLf
            ' Under 己壬 壬午 the 炎天种粟 image has the same first meaning clause, 目前劳苦, but a different
            ' second clause. Comparing meanings across blocks therefore needs the full text after
            ' the second dash, not a prefix.
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then HexagramFortune.ReportText += "乙未时：天蛊星－炎天种粟－目前劳苦，佳境在后。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then HexagramFortune.ReportText += "乙酉时：天禄星－旱井枯鱼－一世颠沛，乏人援救。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then HexagramFortune.ReportText += "乙亥时：天禄星－佩印腰金－时来运来，名利双收。" & vbCrLf
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命性刚有胆气，见快有商量。假饶十步生九计，只得身安心未闲。只因心直口又快，出处当如虎营窟。休嫌时未至，随分独支吾。踏破铁鞋无觅处，时来全不费工夫。" & vbCrLf
            ' The verse string starts with vbCrLf, which makes the blank line between the verdict
            ' and 云散月明格. Every heading after it is preceded by a doubled vbCrLf: the first ends
            ' the previous verse line and the second leaves the blank line.
            HexagramFortune.ReportText += vbCrLf & "云散月明格" & vbCrLf & "千方百计巧经营，云散长空月再明，夜雨打花二遍谢，秋风结子一枝荣。" & vbCrLf & "雁行断续飞三只，鸳侣联眠恐一惊，箭上弓弦随兔鼠，骑龙跨马上天庭。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "富贵谁知禄位艰，年来月去几凄然，因逢水口人相会，即鹿江边却有缘。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "孤飞一雁三山阔，楚汉重游音信徐，独处江边多少兴，提携策钓上鱼矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "立志兴功多财禄，特恩必遇一高贤，天边好事重相见，几久成名在水边。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "愁听呢喃梁燕语，徘徊常有坠巢忧，忽晴忽雨不久长，人在高堂月在楼。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "谁道后园花茂盛，恐惊莺去只空枝，早寻风月为知己，免学秋来宋玉悲。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢羊莫向重山去，遇马须防水火灾，自有福神相护佑，扶持际会福神来。" & vbCrLf
        End If

        ' "And" here, unlike AndAlso, evaluates both comparisons even when the first is already
        ' false. Both sides are plain string comparisons with no side effects, so the outcome is
        ' the same as with short-circuiting. Only the amount of work per call differs.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "丙" Then
            ' 明夷 is one of the two-character titles written without 卦; the others are 大过, 无妄, 同人,
            ' 大有, 既济 and 大畜. Code that adds or strips 卦 to get a bare name has to allow for these.
            ReportText = "明夷" & vbCrLf
            ' After the star, this line matches the 己癸 癸亥 line word for word: 云头望月 followed by
            ' 目前困顿，日后尚有希望。 Only the pillar and the star 天破星 versus 天然星 tell the two apart.
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then HexagramFortune.ReportText += "丙子时：天破星－云头望月－目前困顿，日后尚有希望。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then HexagramFortune.ReportText += "丙寅时：天破星－轻帆顺水－自少至老，事事顺手。" & vbCrLf
            ' This meaning, 目前尽是险境。, is a single clause with no full-width comma. Splitting the
            ' meaning on ， gives one piece here but two for most other lines. Code that expects a
            ' fixed number of meaning clauses has to allow for this.
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then HexagramFortune.ReportText += "丙辰时：天荣星－崖前走马－目前尽是险境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then HexagramFortune.ReportText += "丙午时：天荣星－瓮里鸣琴－暗中作事，劳而无功。" & vbCrLf
            ' The 十月梅花 image with the meaning 早年交运，事事得意 appears again, identically, under 庚丙 丙寅
            ' with the star 天晓星. The same image and meaning can therefore come from different
            ' pillars in different readings.
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then HexagramFortune.ReportText += "丙申时：天耗星－十月梅花－早年交运，事事得意。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then HexagramFortune.ReportText += "丙戌时：天耗星－冰上骑马－作事迅速，防有倾覆之虑。" & vbCrLf
            ' The verdict is one string with no vbCrLf inside it. However many sentences it holds,
            ' separated by full-width ， and 。, it takes exactly one line of the report. That is
            ' what keeps the line counts fixed from one reading to the next.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命艰危，早历磨难。曾经亲眷冷如冰，兄弟心如铁。鱼在水中，冷暖自知。虎狼内不伤人，荆棘中留赤脚。吉星救灾自消磨，安闲中生出烦恼，奔波中变出欢喜。皆是退神来入命，蹉跎蹭蹬未能休。" & vbCrLf
            ' Without an hour line, splitting this 明夷 report on vbCrLf gives title at index 0,
            ' blank at 1, 判断 at 2, verdict at 3, blank at 4 and 秋晚芙蓉格 at 5. With an hour line each
            ' of these moves up by one, so the pattern name lands at index 6.
            HexagramFortune.ReportText += vbCrLf & "秋晚芙蓉格" & vbCrLf & "夺利争名不十全，精神用尽万千千，货财耗散皆因命，骨肉冤仇莫怨天。" & vbCrLf & "雁过关山双翼倦，花开寒岭一枝鲜，到头逢得当初友，我亦凌云上碧天。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "子门天福自然封，积德麒麟入梦中，庭下班衣香袅处，椿松兰蕙舞东风。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "双双雁宿芦花外，一个孤鸿逐晚霞，万里江山共游览，松荫深处映蒹葭。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "平生慈善乐天真，麾节流芳及后昆，身后几多荣显事，重重叠叠拜皇恩。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "赏遍名园几处花，花空子实显王家，岁寒人事空惆怅，明月清风兴自赊。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花开三朵间青黄，一果墙东一果香，更看晚来枝上果，一枝胜似一枝强。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "龙蛇到处是归期，万里江山不改移，天畔芝兰香映日，飞帆直向九天时。" & vbCrLf
        End If

        ' Suppose PillarNames(7) is 丁 but the hour pillar is 丙子. The chart still gets 坤卦 and the
        ' full verdict and verses, with no hour line. The six hour tests in this block only accept
        ' pillars that begin with 丁, whatever stem the hour pillar actually carries.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "丁" Then
            ' 己丁 gives 坤卦, the same title as 己己. Every line after the title differs between the
            ' two readings.
            ReportText = "坤卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then HexagramFortune.ReportText += "丁丑时：天轰星－秋花逢雨－中年交运，尚有意外风波。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then HexagramFortune.ReportText += "丁卯时：天轰星－晚节黄花－立志坚强，晚景逍遥。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then HexagramFortune.ReportText += "丁巳时：天胡星－扁舟入海－孤立无助，防有患难。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then HexagramFortune.ReportText += "丁未时：天胡星－秋雁展翼－欲图发展，须在四十以外。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then HexagramFortune.ReportText += "丁酉时：天恍星－蝉鸟投林－依人作嫁，可免冻馁之忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then HexagramFortune.ReportText += "丁亥时：天恍星－凉月行舟－一生逍遥自在。" & vbCrLf
            ' This verdict is built from many short clauses, yet, like every verdict, it is
            ' appended in one statement. That keeps 判断 and its verdict together: no other line can
            ' fall between them.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命机谋有智，奸狡多疑。有权柄，会操持。无缘招嫡子，有分取贤妻。生带三刑七杀，身防肉破皮行。财帛向外方积聚，富贵在家内施为。只因朝暮奉善，到处方便慈悲。得意浓时休进步，临期省得失便宜。若问六亲兄弟分，落花流水各东西。" & vbCrLf
            ' The two pattern-verse lines are joined by a single vbCrLf with no blank line between
            ' them, unlike the six sections that follow. Code that counts blank lines to locate
            ' sections meets the first blank only after the second verse line, just before 基业.
            HexagramFortune.ReportText += vbCrLf & "接树逢春格" & vbCrLf & "日上万峰雪渐消，谁将新木接新条，利名本是鎡基有，成败皆因命里招。" & vbCrLf & "水际鸳鸯分伴侣，天边鸿雁失群翱，花开正是春三月，只恐狂风一夜飘。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "欲罢尘行望碧霄，奈何羽翼未坚牢，阴功积德知音上，驾鹤携琴上九霄。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁飞指字遇潇湘，两只悲鸣入楚乡，惟有孤鸿霄汉远，江山若蓼积馀粮。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "舟行半夜风波险，自遇羊头有力持，得在岸边平稳处，桑榆月照有光辉。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "楚树吴花景色鲜，燕飞莺舞日和天，狂风骤雨来轩槛，月暗山深闻杜鹃。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "枝头三果弄清香，两果凋零晚见伤，若见犬羊悲后喜，龙飞凤舞独翱翔。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "鸡催钟动月将沉，鼠尾牛头有一惊，枯木再开花艳色，梦回愈觉梦魂清。" & vbCrLf
        End If

        ' Trace for 己 and 戊 with hour pillar 戊申: the title becomes 谦卦 and the 戊申 test appends the
        ' 天禄星 line with the image 惊鸟脱网. Then come the verdict beginning 此命初年驳杂 and the 雁过寒江格 verse
        ' with its six sections.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "戊" Then
            ' 己戊 gives 谦卦, the same title as 己癸.
            ReportText = "谦卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then HexagramFortune.ReportText += "戊子时：天骞星－放箭穿云－虽有大志，难望成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then HexagramFortune.ReportText += "戊寅时：天骞星－莺啼凤舞－命运错杂，作事有得有失。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then HexagramFortune.ReportText += "戊辰时：天将星－惊蝶入花－聪明自用，防入迷途。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then HexagramFortune.ReportText += "戊午时：天将星－水上鸣琴－安闲处防有风波。" & vbCrLf
            ' 天禄星 serves 戊申 and 戊戌 here. The same star also appears under 己乙 for 乙酉 and 乙亥, under
            ' 辛丙 for 丙子 and 丙寅, and under 壬甲 for 甲子 and 甲寅. A star name can mean different pillar
            ' pairs depending on the block.
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then HexagramFortune.ReportText += "戊申时：天禄星－惊鸟脱网－虽有忧患，自有解救之人。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then HexagramFortune.ReportText += "戊戌时：天禄星－惊雨在渠－困守家园，事多拂逆。" & vbCrLf
            ' The verdict's wording ties to nothing else in the method. No later line in this
            ' block reads it back or branches on it. Each append here depends only on the two stem
            ' tests and the hour pillar.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命初年驳杂，早岁辛勤。劳心费力，用尽精神。骨肉如冰炭，财帛似风云。百计千方成一事，收来并不见殷勤。远方朋友相尊重，近处亲邻却不亲。只合离乡别井去，得安身处且安身。" & vbCrLf
            ' The six section verses here, like most, are four seven-character phrases joined by
            ' full-width commas and ended with 。. 收成 is the last section, and its verse ends with
            ' the single trailing vbCrLf that closes the report for this pair.
            HexagramFortune.ReportText += vbCrLf & "雁过寒江格" & vbCrLf & "活计还须缓缓成，经营更复有经营，故园春色堪回首，上苑春光可进程。" & vbCrLf & "雁影过江多失坠，桃花值雨亦伤神，平生进退多惆怅，羊马相逢足利名。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "五湖四海家何在，利禄悠然志气高，莫怪程途来往走，重开孤竹钓金鳌。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "五方风送五鸣鸡，吴越潇湘各自依，惟有钱塘江上岸，桃花影下弄金徽。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "禄重终须掌印权，财多惟虑祸牵连，知机莫向江边立，自有高人指引缘。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯相对两凄凄，风荡浮萍东复西，月落林梢星朗朗，无聊愁听子规啼。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "暮春一对花成后，仅见枝头结一桃，但得阴阳栽植久，自然福至姓名高。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "运限只愁庚与乙，云开连遇月光辉，寻思昔日经营处，绿水青山隐翠微。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "己" Then
            ' Equal stems in both positions get no special handling; 己己 is just another pair. It
            ' is the second 坤卦 in this group.
            ReportText = "坤卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then HexagramFortune.ReportText += "己丑时：天退星－雨过种粟－少年不勤学，老大徒伤悲。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then HexagramFortune.ReportText += "己卯时：天退星－石上栽莲－为儿孙作牛马，徒自劳苦。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then HexagramFortune.ReportText += "己巳时：天晦星－宝剑藏匣－虽有高才，难望用世。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then HexagramFortune.ReportText += "己未时：天晦星－春木宿鸟－善于营谋，衣食无忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then HexagramFortune.ReportText += "己酉时：天棠星－冬岭修竹－逍遥快乐，晚景颇佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then HexagramFortune.ReportText += "己亥时：天棠星－瓶内梅花－一生抱屈，无得志之时。" & vbCrLf
            ' This verdict ends with 。 and is followed by vbCrLf. The verse append below then
            ' starts with its own vbCrLf, so the two strings meet with exactly one blank line
            ' between the verdict and 盘石见玉格.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命深思远虑，营远劳心。口直心慈，性高气硬。受不得曲直，吃不得便宜。分清理白，补短牵长。为事易成，于人不足。妻弱难为，子多不秀。功名虚，财帛耗。巧里得来空里去，水上浮泡眼前花。" & vbCrLf
            ' The first pattern-verse line here is four phrases of seven characters. The pattern
            ' name, like every one in this method, is four characters followed by 格, five
            ' characters in all. Code that strips 格 to get a bare pattern name always gets four
            ' characters.
            HexagramFortune.ReportText += vbCrLf & "盘石见玉格" & vbCrLf & "盘石穿时逢瑞玉，怪玉枯松傍修行，鸿雁天边孤独飞，鸥鹭沙边翘一足。" & vbCrLf & "园林是处发春花，惟我庭前长秋菊，百年世事问如何，半子半孙相伴宿。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "荆棘林中长巨材，渐开基地起楼台，天边十载空消息，急棹月明归去来。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "四雁斜飞吴越去，一声鹤泪向天边，知音多近清光色，静棹渔舟自往还。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "无心倚玉足徜徉，萼破芳梅弄晚香，三五夜深归月下，笑谈风月向潇湘。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "沙渚鸳鸯朝合欢，白萍红蓼戏鸥鹇，日边回首昏鸦散，独自清呤梦亦闲。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "荷花朵朵发斜枝，一果凄凉风雨时，堪笑往来江上客，夜闻渔笛傍溪吹。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "因由心事不清闲，犬吠鸡鸣始出关，万里江山收览后，逍遥物外玉阑干。" & vbCrLf
        End If

        ' 己庚 gives 临卦. Its hour tests use the yang-stem set because 庚 is a yang stem. A chart with
        ' 庚 in PillarNames(7) and hour pillar 庚子 gets the 天嚣星 line with 春光初洁.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "庚" Then
            ' The pattern name 雨打荷花格 in this block also appears in the 庚壬 block with a different
            ' verse, so pattern names do not identify a reading either.
            ReportText = "临卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then HexagramFortune.ReportText += "庚子时：天嚣星－春光初洁－少年得意，转眼便空。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then HexagramFortune.ReportText += "庚寅时：天嚣星－幽林射燕－命运舛错，动轧得咎。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then HexagramFortune.ReportText += "庚辰时：天开星－困龙行雨－久困之后，大有作为。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then HexagramFortune.ReportText += "庚午时：天开星－石泉遇雨－得时而起，无往不利。" & vbCrLf
            ' This meaning, 一生得享艳福。, has no comma, like several others in this method. The line
            ' still has exactly two full-width dashes, so splitting on － gives three parts: prefix
            ' with star, image, meaning.
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then HexagramFortune.ReportText += "庚申时：天璋星－春莺夏燕－一生得享艳福。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then HexagramFortune.ReportText += "庚戌时：天璋星－苔古泉香－老运亨通，名垂久远。" & vbCrLf
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命为人乔木标格，孤月精神，见事至诚，为人质直。兄弟少和，骨肉相疏。心热惹是招非，要好吃人亏驱气。用真心反成不是，管闲事到惹忧愁。一生好事多磨，件件虎头蛇尾。身安心不闲，内急外头宽，莫怨生来未遇时。" & vbCrLf
            ' This verse and the 庚壬 verse share the name 雨打荷花格, but no verse line is the same.
            ' After the fact the two readings can be told apart only by title (临卦 against 困卦), by
            ' verdict or by verse text.
            HexagramFortune.ReportText += vbCrLf & "雨打荷花格" & vbCrLf & "此命生来不遇时，荷花雨打叶离枝，无情鸿雁多分散，有意鸳鸯不肯飞。" & vbCrLf & "火发离宫煨烬灰，金生兑上复生根，只愁红蕊风零落，不见成阴有子时。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "天禄朝元不用忧，青松翠柏自优游，桑榆多少闲田地，芝桂芬芳一树收。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "三雁斜飞吴越去，孤鸿独泪向天边，知音一荐声名远，得禄知机会善缘。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "自从得禄久淹留，运限逢鸡渐出头，惟有晚来风势好，一番动业上林收。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "昔日相依禄自随，鸳鸯中路各分飞，塘边鸥鹭纷纷立，明月清风听子规。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "槛前果子总然鲜，雨骤风狂未必妍，惟有阴功培栽植，龙飞凤舞向重天。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "涧水溪流多茂盛，是处栖迟乐性真，猿鹤相依天外阔，桃花源里有渔人。" & vbCrLf
        End If

        ' 己辛 gives 泰卦, a title used by no other pair in this method. Of the 己 group's ten blocks,
        ' six have titles of their own, and the other four make two shared pairs: 坤卦 twice and 谦卦
        ' twice.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "辛" Then
            ReportText = "泰卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then HexagramFortune.ReportText += "辛丑时：天库星－枯井逢霖－穷困时，自有好人相逢。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then HexagramFortune.ReportText += "辛卯时：天库星－荒园种松－竭力经营，后有大望。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then HexagramFortune.ReportText += "辛巳时：天伤星－高楼望月－可望圆满之结果。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then HexagramFortune.ReportText += "辛未时：天伤星－瓮里莲开－后嗣不甚兴旺。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then HexagramFortune.ReportText += "辛酉时：天蛊星－鼠入仓库－一生无衣食之忧。" & vbCrLf
            ' 乔松栖鹤 appears again under 癸戊 戊辰 with the star 天权星 and a different meaning, 栖身高处，得显长才.
            ' Only the image is the same.
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then HexagramFortune.ReportText += "辛亥时：天蛊星－乔松栖鹤－操守清洁，宜向高处立足。" & vbCrLf
            ' This verdict opens with 先后细看 before 此命. The 庚丙 and 庚辛 verdicts open with 此宿 and 此星,
            ' and most others open with 此命. Searching for the 此命 opening misses these; the 判断 line
            ' just before each verdict is the marker every block writes.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "先后细看此命，如高竿上把戏，立身难稳。海边造屋，立柱难牢。进退多凶忧疑，百样亲情无分。骨肉成冤，只宜出外自成人，不可靠祖求居立。远则人人相敬，近则个个相轻。有势莫在当方逞，不料他人叫小名。若是离乡背井去，无心却有贵人钦。" & vbCrLf
            ' 石上栽松格 has two verse lines of four seven-character phrases each. Both lines are
            ' appended before the blank line and the 基业 heading, like every pattern verse in this
            ' method.
            HexagramFortune.ReportText += vbCrLf & "石上栽松格" & vbCrLf & "节干凌云本性坚，岁寒偏耐自天然，大才见用终须晚，浪里浮沤且让先。" & vbCrLf & "四五朵花秋色里，两三行雁夕阳边，知机荣辱严凝后，刳木为舟作济川。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "金珠宝贝各相生，及至中年事绪纷，有志不妨重建立，桑榆茂盛月离云。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "横空二雁伴江滨，草木森森仁义存，何嗟四海不相识，到头逊让可惊人。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "门庭迁改几奔波，水口相成人意和，知音再调琴中曲，无愁独酌待如何。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯鸥鹭沙洲上，群队分飞向五湖，秋水月明鱼网罩，拔开荻蓼与萍芜。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "看尽纷纷花谢后，晚来一果寄枝头，还凭阴德相扶助，会逞姻缘待冤旒。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "登途莫向险中行，骑马登舟有一惊，假使见危终获福，吉星相遇死中生。" & vbCrLf
        End If

        ' 己壬 gives 师卦. With hour pillar 壬申 it appends 天书星 and 逆水行舟. The image 逆水行舟 and the meaning
        ' 一生作事劳苦 also appear, with a different star, under 癸庚 庚申, where the meaning is 一生作事劳苦 as
        ' well.
        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "师卦" & vbCrLf
            ' 浪里乘槎 with 历尽艰辛，方入佳境 differs by one character from the 癸辛 辛未 line, which reads 历尽艰险.
            ' Since "=" and exact text matching treat them as different strings, comparing hour
            ' lines across readings has to use whole strings.
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then HexagramFortune.ReportText += "壬子时：天福星－浪里乘槎－历尽艰辛，方入佳境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then HexagramFortune.ReportText += "壬寅时：天福星－寒蝉悲风－贫困之时，防有意外之祸。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then HexagramFortune.ReportText += "壬辰时：天蛊星－花边排宴－生长富贵之家，口福无穷。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then HexagramFortune.ReportText += "壬午时：天蛊星－炎天种粟－目前劳苦，日后尚有希望。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then HexagramFortune.ReportText += "壬申时：天书星－逆水行舟－一生作事辛苦。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then HexagramFortune.ReportText += "壬戌时：天书星－缘木求鱼－枉费心力，劳而无功。" & vbCrLf
            ' This verdict, like every one in this method, sits on the line right after 判断.
            ' Whether or not an hour line was written, 判断 is always the line after the first blank
            ' line, so finding the first blank locates both reliably.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命多思多虑，易败易成，大事难成，小事深信。知进退，识高低。做事沉呤，为人的实。小急大宽，喜怒不常。千斤数两不曾争，一分一厘要算计。于人不足，救人无恩。吉处招凶，凶中反吉。命里有退神，不犯官刑凶狱。" & vbCrLf
            HexagramFortune.ReportText += vbCrLf & "鸳鸯戏水格" & vbCrLf & "戏水鸳鸯傍碧莲，朱衣不遇过中年，黄金未许君收掌，白发还须我秉权。" & vbCrLf & "鸿雁双双离远寨，鸳鸯两两戏池边，若还要问平生事，松柏园林寿晚年。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "竿上存身险在前，朱衣引荐玉阶前，晚不水口人相助，草木敷荣谢上天。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风急雁飞江表外，横斜两对各东西，栖身独立吴山外，自向园林听子规。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "黄金美玉非为贵，积德亲贤自宝珍，堪叹世情如纸薄，回思弄假却成真。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸥鹭鸳鸯池内戏，三三两两映青莲，姻缘端自蒹葭处，四九年成月再圆。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春尽梅梢空结果，一枝花向水边寻，晚来寂寞湘江上，白首悠悠始遂心。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢牛莫向江边去，遇鼠休登马与船，见险不凶终有福，归来咏叹百花前。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "己" And BaziChart.PillarNames(7) = "癸" Then
            ' Second 谦卦 of this group, after 己戊. The judgement and verses are independent of that
            ' block.
            ReportText = "谦卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then HexagramFortune.ReportText += "癸丑时：天柄星－蓝田种粟－时来运来，收获甚丰。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then HexagramFortune.ReportText += "癸卯时：天柄星－玉洁冰清－品格清高，人人起敬。" & vbCrLf
            ' This hour line carries a third full-width dash, inside the meaning (性情圆滑－万事无忧).
            ' Splitting it on － gives four pieces instead of three. Code that takes the last piece
            ' as the whole meaning gets only 万事无忧 here.
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then HexagramFortune.ReportText += "癸巳时：天识星－金盘堆果－性情圆滑－万事无忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then HexagramFortune.ReportText += "癸未时：天识星－衣锦行舟－成功立业，满载而归。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then HexagramFortune.ReportText += "癸酉时：天然星－金鸡送晓－佳境即在目前。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then HexagramFortune.ReportText += "癸亥时：天然星－云头望月－目前困顿，日后尚有希望。" & vbCrLf
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命识见高明，机谋广大。是非不定，成败不常。会支吾，能区处。奈何运限未至，名利难成。会砍大树木，烧了夹底锅。巧里来，拙里去，方知由命不由人。时至牛羊，自然享福。" & vbCrLf
            ' 花落秋深格 closes the 己 group. After this block the next six tests do not need
            ' PillarNames(1) to change. The 庚 tests that follow still run, but with 己 in
            ' PillarNames(1) none of them can match.
            HexagramFortune.ReportText += vbCrLf & "花落秋深格" & vbCrLf & "禄重秋深却有亏，事当成处变灾危，耐寒花向深秋秀，怕冷鸳鸯夜半飞。" & vbCrLf & "忍耐方成中正道，仓忙未是进趋时，要如家在重山外，早有功名别有期。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "平生未遇朱衣客，藕在泥中长碧莲，水口有人相顾望，提携引荐上青天。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "澄澈秋空横五雁，西风吹散一鸿孤，红蓼白萍多少兴，晚来无碍入平芜。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "掘石穿泉通巨海，秋深松桂长新花，时亨运泰声名远，德业惟崇自起家。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "颌下曾衔珠一颗，拟成变化作骊龙，谁知久困旱池内，得势悠然在此中。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "树头三枝一果发，惟喜生逢子午年，天赐麒麟兴大业，扶持宗祖举掀天。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "时来喜得终身计，遇马逢牛兴自加，若见水雏歌舞罢，逍遥马上乐韶华。" & vbCrLf
        End If

        '*********************庚************************
        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "甲" Then
            ' The 庚 group tests PillarNames(7) in the same order as the 己 group, 甲 through 癸, with
            ' exactly ten blocks. Keeping each group in this order makes a duplicated pair easy to
            ' see.
            ReportText = "随卦" & vbCrLf
            ' The star 贯索星 does not begin with 天, and 贯索星 appears again under 癸丁. Every star in
            ' this method is still three characters ending in 星, so the star can be read reliably
            ' from indexes 4 to 6 but not by looking for a 天 prefix.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then HexagramFortune.ReportText += "甲子时：贯索星－秋燕归巢－辛苦一生，空无所有。" & vbCrLf
            ' This 缘木求鱼 line also appears word for word under 己壬 and 辛乙. Hour lines repeat across
            ' blocks and cannot be used to tell readings apart.
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then HexagramFortune.ReportText += "甲寅时：贯索星－缘木求鱼－枉费心力，劳而无功。" & vbCrLf
            ' 庚甲 gives 随卦. The pairs 甲辰 and 甲午 share 天缓星 and 甲申 and 甲戌 share 天西星, which completes
            ' the two-by-two star pattern for this block after 贯索星 on 甲子 and 甲寅.
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then HexagramFortune.ReportText += "甲辰时：天缓星－兰生花园－命中有贵子，兴家立业。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then HexagramFortune.ReportText += "甲午时：天缓星－垂簾下钓－一生作事，不可出头露面。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then HexagramFortune.ReportText += "甲申时：天西星－锦鳞枯井－怀才不遇，困守家园。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then HexagramFortune.ReportText += "甲戌时：天西星－红日映簾－喜气即在目前。" & vbCrLf
            ' The verdict ends with 若要心足，骑马乘龙。 Like the other verdicts it is a fixed text: nothing
            ' in it depends on the hour pillar, so two charts with 庚 and 甲 but different hours get
            ' the same verdict.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命有心机，多志气。立性质朴，作事老成。亲情如秋水，骨肉似寒炭。巧谋多进退，举用费商量。施恩招怨恨，烧香引祸殃。好事蹉跎，机会错失。若要心足，骑马乘龙。" & vbCrLf
            ' The pattern verse contains 壬午 inside 要交壬午逢名利. Searching the finished report for a
            ' pillar such as "壬午" can therefore match verse text, not only an hour line. To find
            ' the hour line, test for the pillar followed by 时.
            HexagramFortune.ReportText += vbCrLf & "清水钓鱼格" & vbCrLf & "古屋荒凉燕不来，逢桥有路入天台，要交壬午逢名利，须是坚心守钓台。" & vbCrLf & "鸡肋弃之犹可惜，鳌头占处恐成灾，庭前若问东君信，险地栽花满树开。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "陆地行舟去势难，佳人留意执鱼竿，几年埋没蓝田玉，别室知音举目看。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天外纷飞双雁远，风吹一只夜归来，悠悠四海五湖阔，红蓼白萍真快哉。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "偶然箭中黄金背，蓦地前途遇贵人，指望仙郎归玉闕，大罗天上树恒春。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "石上芝兰根脚浅，全凭阴德始坚牢，池塘鸥鹭成行立，一片秋光皎月高。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外一枝花正好，岂期又值雨和风，龙蛇水口鸳相会，桃李芳菲气象隆。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若见马牛麾节至，逢龙遇虎便归山，南柯一枕悠然梦，雁泪声清宇宙间。" & vbCrLf
        End If

        ' 庚乙 gives 大过, a two-character title without 卦. A chart with 庚, 乙 and hour 乙酉 gets the 天满星
        ' line with 掘井求泉, then the 大过 verdict beginning 此命权于俯仰.
        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "乙" Then
            ReportText = "大过" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then HexagramFortune.ReportText += "乙丑时：天操星－宦舟得风－宦运亨通，直上青云。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then HexagramFortune.ReportText += "乙卯时：天操星－霖雨望晴－一生好行善事。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then HexagramFortune.ReportText += "乙巳时：天懊星－小舟入海－根基浅薄，防有倾覆之虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then HexagramFortune.ReportText += "乙未时：天懊星－花园雨树－钱财到手辄尽。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then HexagramFortune.ReportText += "乙酉时：天满星－掘井求泉－竭力营谋，终必有获。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then HexagramFortune.ReportText += "乙亥时：天满星－秋园牡丹－虽有才具，不合时宜。" & vbCrLf
            ' This verdict is appended with a leading vbCrLf even though the report already ends
            ' with vbCrLf from the title or hour line. The doubled break is what produces the
            ' blank line before 判断.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命权于俯仰，内观不足，外观有余。作事有劳无功，所为有头无尾。财若浮云聚散，亲若秋叶萧条。独将当锋，难为敌怯。万事蹉跎皆是命，莫嫌时运到来迟。" & vbCrLf
            ' In 莺语东风格 the 基业 verse echoes the first pattern-verse line (疏却成亲亲却疏 against 疏却相亲亲却疏).
            ' These are still separate strings in separate report lines, not one reused value.
            HexagramFortune.ReportText += vbCrLf & "莺语东风格" & vbCrLf & "疏却成亲亲却疏，枝南枝北费功夫，知君本是山中客，伴我聊从都外居。" & vbCrLf & "戏水鸳鸯终有散，失群鸿雁岂无书，时来暮去深谷里，长得金衣一个雏。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "疏却相亲亲却疏，离南往北任安居，桑榆芝桂花荣茂，会向前行福有余。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风吹两雁过江边，吴越分飞各自然，幸有五湖通大海，清秋万里好归源。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "人来投我我投人，瞬息光阴过早春，终遇天真高贵客，提携声誉到江滨。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "成对鸳鸯游碧水，晚来一只绕清波，白云本是无心物，孤月清光照五湖。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春尽花残留子在，纷纷庭下弄青黄，逢龙见犬多荣贵，丹桂敷荣近御香。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢时正在九九上，休说猪羊运不通，善世善人多福庆，林泉一笑醉春风。" & vbCrLf
        End If

        ' 庚丙 gives 革卦. With hour pillar 丙寅 it appends the same 十月梅花 image and meaning that 己丙 丙申
        ' appends, though under 天晓星 rather than 天耗星.
        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "革卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then HexagramFortune.ReportText += "丙子时：天晓星－破扇停秋－中年以后，无得意之时。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then HexagramFortune.ReportText += "丙寅时：天晓星－十月梅花－早年交运，事事得意。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then HexagramFortune.ReportText += "丙辰时：天车星－巨鳞泛沼－有大才而屈居下位。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then HexagramFortune.ReportText += "丙午时：天车星－巨虎出林－前程远大，未可限量。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then HexagramFortune.ReportText += "丙申时：天乙星－扁舟渡海－一生难得辅助之人。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then HexagramFortune.ReportText += "丙戌时：天乙星－落花戒霜－暮年事宜谨慎。" & vbCrLf
            ' This verdict opens with 此宿主人命 rather than 此命, so it is one of the three verdicts
            ' that a search for a 此命 opening would miss.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此宿主人命，清高近贵，性直心慈。不会苟求，拙于俯仰，五行坚固，四柱安和。情如野鹤栖松，性似寒潭印月。如行好事，可保永年。" & vbCrLf
            ' 革故鼎新格 contains the phrase 龙头虎尾, and several section verses in this method also
            ' mention zodiac animals. None of this text is parsed by the method: it is appended
            ' whole and unchanged.
            HexagramFortune.ReportText += vbCrLf & "革故鼎新格" & vbCrLf & "弃旧从新命始亨，利名却有两三重，雁飞云外程程远，花落溪边片片红。" & vbCrLf & "世事莫嫌无用处，仓箱终是有从容，龙头虎尾天书降，重整青毡锦绣中。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "孤松枝上鹤声鸣，奋志翱翔入紫云，白玉黄金非是贵，猩猩伶俐喜为文。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "鸣鸿三只入秋霞，枫叶飘飘逐暮鸦，素叹凋零梅蕊少，数声姜笛到仙家。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "玉帛金珠满目前，绿窗朱户隐神仙，门庭改换方为妙，积德修身感上天。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "簾笼深锁白云间，燕语呢喃过远山，流水落花人寂寞，后园蜂蝶喜回环。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "移金换玉调瑶琴，柳叶桃根岁月深，墙外高枝花正发，晚来松桂始森森。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "龙犬年间风雨多，仙桥已架欲如何，西山风雨真凄楚，鹤泪猿啼听牧歌。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "丁" Then
            ' 庚丁 gives 萃卦, the same title as 庚己.
            ReportText = "萃卦" & vbCrLf
            ' 飞轮星 is another star without the 天 prefix. It still has the three-character length,
            ' so the image 鱼游春水 starts at index 8 as in every other hour line.
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then HexagramFortune.ReportText += "丁丑时：飞轮星－鱼游春水－性情活泼，事事称心。" & vbCrLf
            ' The meaning here contains another star name, 披麻星. Searching for the first 星 finds
            ' the real star at index 6, but a search for the last 星 lands inside the meaning.
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then HexagramFortune.ReportText += "丁卯时：飞轮星－衣葛逢秋－中年时代，有披麻星入命。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then HexagramFortune.ReportText += "丁巳时：天蓬星－登高望月－一生可得圆满之结果。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then HexagramFortune.ReportText += "丁未时：天蓬星－玉洁冰清－操守廉洁，可享清闲之福。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then HexagramFortune.ReportText += "丁酉时：天仓星－乔莺迁木－步步高升，渐入佳境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then HexagramFortune.ReportText += "丁亥时：天仓星－淡露秋蝉－中年以后，境遇平平。" & vbCrLf
            ' The 萃卦 verdict here, opening 此命心灵百出, differs from the 庚己 萃卦 verdict, which opens
            ' 此命品性聪明. Two readings with the same title do not share any later line.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命心灵百出，性巧多乖，弄假成真，将无作有。亲眷云遮皎月，资财浪里浮萍。好事多磨，利名易失。凶中有救，不犯官刑。只合初年破祖，自成自立经营。" & vbCrLf
            ' 月照幽轩格's second verse line begins 团团玉兔终离海. Section headings follow in the fixed
            ' order. Apart from the verse text, only the title and pattern name show which of the
            ' two 萃卦 readings was written.
            HexagramFortune.ReportText += vbCrLf & "月照幽轩格" & vbCrLf & "月华皎洁转冰轮，物外安身不染尘，忧患不生知足汉，逍遥偏合好闲人。" & vbCrLf & "团团玉兔终离海，赫赫金鸟渐透云，家在五湖归去得，花残子结一枝春。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "风天晴朗月如银，霜降枫红午夜明，人在紫霄宫阙里，几多钟鼓有前程。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风送空中三雁过，秋深两只各分飞，江湖兴尽归来晚，独把渔竿下钓矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "晚年瞬息物更新，立志名高久奋身，尘世扬名知利客，逍遥偏称个中人。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "匹合姻缘前世事，风清云净月明时，凌霜傲雪松篁茂，枕冷衾寒也自知。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "满树花开虽艳冶，傍墙一果寄枝头，桑榆桂影青青茂，记得当年上客舟。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若见马牛春色里，风吹云散可归山，青山猿鹤久相待，卧听霜钟报岁寒。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "戊" Then
            ' 庚戊 gives 咸卦, the same title as 庚癸.
            ReportText = "咸卦" & vbCrLf
            ' 庚戊 gives 咸卦. With 戊子 the hour line uses 天参星 and 宝马金鞍. 天参星 covers 戊子 and 戊寅, 天孤星
            ' covers 戊辰 and 戊午, and 天鸾星 covers 戊申 and 戊戌.
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then HexagramFortune.ReportText += "戊子时：天参星－宝马金鞍－才具开展，事业丰宏。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then HexagramFortune.ReportText += "戊寅时：天参星－渴马饮泉－穷极之时，得人扶助。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then HexagramFortune.ReportText += "戊辰时：天孤星－降雪遇风－虽有灾难，得人解救。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then HexagramFortune.ReportText += "戊午时：天孤星－积土成山－一生节俭，可成巨富。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then HexagramFortune.ReportText += "戊申时：天鸾星－柳堤莺花－因人成事，难以持久。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then HexagramFortune.ReportText += "戊戌时：天鸾星－老颜对镜－晚景逍遥。" & vbCrLf
            ' The 咸卦 verdict here, beginning 此命似孤云出岫, is unrelated to the 庚癸 咸卦 verdict, which
            ' begins 此命孤星重.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命似孤云出岫，野屋乘风。心在四方，意存他处。向异乡成立，别处经营。东岸栽松西岸秀，南园种竹北园阴。父母如过客，兄弟似残星。不恋故乡生处乐，受恩深处便为家。" & vbCrLf
            ' 凤宿梧桐格 opens with 身心进退多翻复. Its seventh-character rhyme pattern is irrelevant to the
            ' code: each verse line is simply one string ending in 。 followed by vbCrLf.
            HexagramFortune.ReportText += vbCrLf & "凤宿梧桐格" & vbCrLf & "身心进退多翻复，世事神仙棋一局，寒风鸿雁影沉沉，夜雨梧桐声蔌蔌。" & vbCrLf & "几多种树不成阴，借手栽花却满林，因得樵夫指行路，等闲白地拾黄金。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "黄金斗里不须量，谁知身外自相妨，回思家事田如许，再整衣冠上玉堂。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "双鸿飞下芦花去，一只悬悬望故乡，万里江山收览过，清风明月一炉香。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "殷勤涉历中年发，也逐笙歌入华堂，借势因人成贵处，恐教末路失依傍。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "月照深林月宿里，鸳鸯分散几多时，满塘鸥鹭纷纷立，一朵红莲长碧池。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两树花开存二果，隔墙一果有余香，晚来芝桂庭前茂，几许松篁映玉堂。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若见牛头并马尾，青山绿水两无踪，南柯梦入华胥国，人忆英雄话语中。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "己" Then
            ' Second 萃卦 of the 庚 group, after 庚丁.
            ReportText = "萃卦" & vbCrLf
            ' 庚己 gives the second 萃卦. With 己丑 the hour line is 天监星 with 枯木鸦栖.
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then HexagramFortune.ReportText += "己丑时：天监星－枯木鸦栖－祖业凋零，难以靠傍。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then HexagramFortune.ReportText += "己卯时：天监星－空岫归云－辛苦一世，两手空空。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then HexagramFortune.ReportText += "己巳时：天称星－飞蝗入禾－恐防小人，暗中计算。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then HexagramFortune.ReportText += "己未时：天称星－春日观花－平年交运，不足为凭。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then HexagramFortune.ReportText += "己酉时：天度星－细流入海－小有才具，难成大事。" & vbCrLf
            ' The 寒潭下钓 line recurs under 辛甲 and 辛己.
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then HexagramFortune.ReportText += "己亥时：天度星－寒潭下钓－不走熟路，劳而无功。" & vbCrLf
            ' This verdict is among the shorter ones. Verdict length varies widely between blocks,
            ' but each is still exactly one report line, so line positions do not depend on it.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命品性聪明，所为磊落。磨难早，更变迟。亲眷薄情春暮雪，儿孙无分镜中花。好事难成，胸中进退。平生蹉跎，皆是命定。" & vbCrLf
            ' 孤雁带书格 mentions 坤离位 in its second verse line. It is plain text; the method never
            ' compares or parses it.
            HexagramFortune.ReportText += vbCrLf & "孤雁带书格" & vbCrLf & "井内毫光射斗牛，平生衣禄不能周，鸳鸯懒舞三更月，杨柳愁惊半夜秋。" & vbCrLf & "孤雁传书多渺漠，风云际会事迟留，贵人只在坤离位，引你同登白玉楼。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "莫怨疏亲不久长，重荣重禄自风光，逢羊犬马终须喜，笑指桑榆姓氏香。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "紫绿纷纷各异枝，雁飞吴越两凄其，知音多少江淮上，时有高人为品题。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "借势成名耀祖宗，鸡鸣犬吠播高风，琴堂一曲江淮远，风月清光乐意浓。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯对对碧波深，鸥鹭成群晚霁明，莺燕满林春色好，清风明月悦人情。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "雨馀风静果须希，花异蟠桃照晚时，金玉堂前斑彩舞，趋庭诗礼自迟迟。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "寅申岁月暮登山，山水区区锁谷关，啼鸟一声莺破梦，林间猿鹤去难还。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "庚" Then
            ' 庚庚 is the equal-stem case for this group and is tested like any other pair.
            ReportText = "兑卦" & vbCrLf
            ' 庚庚 gives 兑卦. With 庚辰 the hour line reads 天都星－雪月梅花－静中得趣，有僧人之命。, whose meaning has two
            ' clauses split by a full-width comma.
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then HexagramFortune.ReportText += "庚子时：天朴星－浮萍遇雨－行踪无定，防有患难。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then HexagramFortune.ReportText += "庚寅时：天朴星－浪逐行舟－遇事有阻碍，须要谨慎。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then HexagramFortune.ReportText += "庚辰时：天都星－雪月梅花－静中得趣，有僧人之命。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then HexagramFortune.ReportText += "庚午时：天都星－雨中自酌－忧患中自得其乐。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then HexagramFortune.ReportText += "庚申时：天头星－月夜登楼－老运亨通。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then HexagramFortune.ReportText += "庚戌时：天头星－月下鸣琴－一生逍遥快乐。" & vbCrLf
            ' The 兑卦 verdict, beginning 此命芝兰秀幽谷, is the only verdict for that title. 兑卦 appears in
            ' no other block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命芝兰秀幽谷，松柏茂深山。兄弟事业难通，父母根基少守，只宜自立遁入空门。亲谊风中秋叶，人情水上春冰。成败多端，利名进退。命里不应朱紫贵，终须林下作闲人。" & vbCrLf
            ' The 收成 verse contains 丙子 in 若遇寅申逢丙子. As with 壬午 in 庚甲, a search for a pillar string
            ' across the whole report can hit verse text; an hour line is the pillar followed by
            ' 时.
            HexagramFortune.ReportText += vbCrLf & "春花秋叶格" & vbCrLf & "独棹扁舟泛五湖，东西南北楚连吴，春来乍喜花初放，秋后俄莺叶已疏。" & vbCrLf & "岸阔潮平鱼穴稳，天高云断雁行孤，如君今日红尘客，何不林间检佛图。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "大泽扁舟过五湖，随风入楚又归吴，平生历涉艰危事，才近王侯德不孤。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "水远山遥归路迷，天边三雁各分飞，江山多少闲踪迹，独把鱼竿上钓矶。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "回首龙边兼马首，无心喜处自天来，优游岁月方知遇，提拿仙郎上九垓。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "虽有鸣琴声韵雅，悲然亦不在清音，几年逐浪随波过，那个知音契歹心。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "莫叹老来空自苦，谁知最后一双童，寻思故国原惆怅，美酒醉如春更浓。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若遇寅申逢丙子，此时多事失机缘，青山禄水悠悠在，沉醉东风上钓船。" & vbCrLf
        End If

        ' 庚辛 gives 夬卦. With 辛卯 the hour line is 天英星 with 天街走马. That image also appears under 己甲
        ' 甲子, with 天隆星 and a different meaning.
        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "辛" Then
            ReportText = "夬卦" & vbCrLf
            ' 腰缠骑鹤 with 满载而归 recurs under 壬己 己未, but the second meaning clause differs: 可成巨富 here
            ' against 是乃大富之命 there.
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then HexagramFortune.ReportText += "辛丑时：天英星－腰缠骑鹤－满载而归，可成巨富。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then HexagramFortune.ReportText += "辛卯时：天英星－天街走马－命中主贵，直上青云。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then HexagramFortune.ReportText += "辛巳时：天驰星－骑驴入巷－事业细小，不足以展大志。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then HexagramFortune.ReportText += "辛未时：天驰星－策仗行呤－宜读书不宜经商。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then HexagramFortune.ReportText += "辛酉时：天破星－月下抛球－虽有人照拂，惜立志不坚。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then HexagramFortune.ReportText += "辛亥时：天破星－破镜生尘－目前有凶灾，万事而慎。" & vbCrLf
            ' This verdict opens with 此星照命 rather than 此命, the third of the verdicts with a
            ' different opening.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此星照命，主有是非。作事多私曲，有刚权，无谄佞。易喜易嗔，易荣易辱。小事不藏，身出言毒，于人不足。亲眷笑中刀，父母风前烛。" & vbCrLf
            ' 鳌隐沧波格 names the stems 庚辛 inside the verse (庚辛金印, and 庚辛风骤 in 基业). These are verse
            ' characters, not pillar data, and the method reads no stem from them.
            HexagramFortune.ReportText += vbCrLf & "鳌隐沧波格" & vbCrLf & "月到中天影渐高，庚辛金印足风骚，一江烟水乘舟棹，万里沧波隐巨鳌。" & vbCrLf & "雁泪三秋分作队，花开二月结成桃，平生莫道多迍蹇，晚向金门遇贵豪。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "月到天心气象高，庚辛风骤起波涛，知音多在东江上，一举乘机上九臯。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风吹远雁过鱼矶，霜天一只胜群飞，白萍红蓼花盈岸，翠竹青松定可依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "几回重叠事方谐，须际风云不必猜，数年埋没蓝田玉，巧匠知音琢得来。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "梅放岁寒江上景，松篁劲直上层霄，清风明月久为伴，山碧溪深兴自豪。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "翠柏青松长嫩条，一双仙鹤在林梢，可怜风雨遮明月，须为阴德始荣豪。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "青山绿水绕阑干，九陌钟鸣独掩关，松篁郁郁照明月，猿鹤闲啼自往还。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "壬" Then
            ' 庚壬 gives 困卦. Its pattern name 雨打荷花格 repeats the one in the 己庚 block.
            ReportText = "困卦" & vbCrLf
            ' 庚壬 gives 困卦. With 壬子 the hour line is 天骥星 with 把伞骑牛. The next pair, 壬辰 and 壬午,
            ' switches to 天昌星.
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then HexagramFortune.ReportText += "壬子时：天骥星－把伞骑牛－上有压力，难以出头。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then HexagramFortune.ReportText += "壬寅时：天骥星－登山望月－志气高远，希望甚大。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then HexagramFortune.ReportText += "壬辰时：天昌星－苔藓逢霜－根基浅薄，更多忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then HexagramFortune.ReportText += "壬午时：天昌星－宝舟顺风－才具既大，事业又盛。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then HexagramFortune.ReportText += "壬申时：天驿星－秋堤杨柳－中年以后，有衰败之象。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then HexagramFortune.ReportText += "壬戌时：天驿星－蜂房堆金－一生劳苦，获利无算。" & vbCrLf
            ' The 困卦 verdict, beginning 此命龙头蛇尾, is the only verdict for this title. 困卦 is written
            ' by no other block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命龙头蛇尾，命犯退神，财逢耗鬼，口快心直，先破后成。夫妻成早，兄弟乖违。千方百计苦经营，财不聚时空费力。要逢通达，直至六旬方可。" & vbCrLf
            ' In this block the 婚姻 and 子息 verses are appended in the same heading order as
            ' everywhere else. Whatever a verse's wording, its place is fixed by the order of the
            ' headings in this string.
            HexagramFortune.ReportText += vbCrLf & "雨打荷花格" & vbCrLf & "故园山林不是家，不生涯处却生涯，芰荷正打鸳鸯散，芦苇风飘雁阵斜。" & vbCrLf & "三两枝花方结实，百千头事未为嘉，功名却待朱衣力，枯木逢春再发芽。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "有似烟波渔父家，五湖四海寄生涯，风停浪静收竿网，沉醉白萍红蓼花。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋风芦荻深深处，天外澄清二雁飞，吴越好山青映白，往来江岸得相依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "殷勤世事久劳心，往往来来几许荣，回首暮云天外阔，收纶罢钓乐今生。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "园林满树花开日，秋至惟留三果春，最好一枝墙外笋，老生凤子振家声。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "狂风斜雨打绿衣，一对鸳鸯飞不飞，草塘各自纷纷立，月上星稀照钓矶。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "谁信当年多危险，一场不测许多愁，高山流水悠悠恨，不见当年座酒楼。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "庚" And BaziChart.PillarNames(7) = "癸" Then
            ' Second 咸卦 of the 庚 group, after 庚戊.
            ReportText = "咸卦" & vbCrLf
            ' 庚癸 gives the second 咸卦. With 癸丑 the hour line is 天将星 with 大舟入海. 天将星 also appears
            ' under 己戊, 壬甲 and 辛癸.
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then HexagramFortune.ReportText += "癸丑时：天将星－大舟入海－得掌权柄，大有作为。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then HexagramFortune.ReportText += "癸卯时：天将星－月照寒潭－处境清贫，幸而有人照拂。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then HexagramFortune.ReportText += "癸巳时：天飞星－寒潮下钓－作事不走熟路，虽劳无功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then HexagramFortune.ReportText += "癸未时：天飞星－花间开宴－荣华富贵，福寿绵绵。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then HexagramFortune.ReportText += "癸酉时：天弧星－逆浪网鳞－困于逆境，难望得志。" & vbCrLf
            ' 掘藏得金 here and 掘藏逢金 under 壬癸 癸丑 differ in one character. Exact string comparison
            ' treats them as distinct images even though the meanings are close.
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then HexagramFortune.ReportText += "癸亥时：天弧星－掘藏得金－所欲遂心，财运兴旺。" & vbCrLf
            ' This verdict is short and ends with 。. Like all verdicts it is preceded by 判断 and
            ' followed by the blank line that the verse append starts with.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命孤星重，退神重。只宜离祖自立，不可靠亲享福。重重浪内作生涯，百尺竿头打斤斗。只因八字坚牢，根基不能摇动。" & vbCrLf
            ' 莺宿野林格 ends the 庚 group. The 辛 tests that follow cannot match a chart with 庚 in
            ' PillarNames(1), although "And" still evaluates both sides of each test.
            HexagramFortune.ReportText += vbCrLf & "莺宿野林格" & vbCrLf & "屋内黄金不用量，旁人自说短和长，孤飞雁宿芦花岸，不系舟横云水乡。" & vbCrLf & "莺语花枝春色暮，人居草屋日偏长，问君去路兴亡事，一片笙歌送夕阳。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "凤阁龙楼帝王城，来往翱翔几万程，步玉登金人去远，江滨前望总归京。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "双双雁字分吴越，来往天边共月明，西堂深处多佳兴，醉把金尊向那评。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "韶光秋景两凄凉，常得威权辅国强，紫囊不留人意急，轻车催换旧金章。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "换叶桃花总是春，鸳鸯会聚向江滨，森森月桂澄清影，莺燕纷纷点翠蘋。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "蟠桃枝上半青黄，两苑花开晚最香，更有两枝花茂发，掀天扑地傍横塘。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "兔寻龙穴功多积，芝桂敷榮秀楚庭，正好对花同醉赏，一声横笛向沙汀。" & vbCrLf
        End If

        '*******************************四柱天干为辛******************************************
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "甲" Then
            ' The 辛 group keeps the 甲 through 癸 order of PillarNames(7), ten blocks in all.
            ReportText = "无妄" & vbCrLf
            ' 辛甲 gives 无妄, written without 卦. With 甲子 the hour line is 天班星 with 雪里樵歌.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then HexagramFortune.ReportText += "甲子时：天班星－雪里樵歌－一生穷困，自得其乐。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then HexagramFortune.ReportText += "甲寅时：天班星－井鳞出沼－久困之后，可望发展。" & vbCrLf
            ' This 寒潭下钓 line is the same text as the 庚己 己亥 line and the 辛己 己卯 line.
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then HexagramFortune.ReportText += "甲辰时：天门星－寒潭下钓－不走熟路，劳而无功。" & vbCrLf
            ' This 更残望月 line, with the meaning 好景不长，枉费心机, matches the 癸癸 癸丑 line after the star
            ' word for word. Under 辛辛 辛巳, 更残望月 carries a different meaning, and under 壬丁 丁卯 the
            ' image is written 残更望月 with 好景不常.
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then HexagramFortune.ReportText += "甲午时：天门星－更残望月－好景不长，枉费心机。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then HexagramFortune.ReportText += "甲申时：天琼星－败柳逢霜－失意之时，更多忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then HexagramFortune.ReportText += "甲戌时：天琼星－月照春松－少年老成，得人提拔。" & vbCrLf
            ' The verdict here is one of 47 that open with 此命. The extra sentences after it do not
            ' change where it sits: it is still the line after 判断.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如春林花朵，秋夜蟾光。颜色好看，秀而不实。生涯蹭蹬，活计偏枯。白日奔驰，黄昏思算。进中思退，劳而无功。只因口直伤人，因此小人不足。亲情春后雪，兄弟镜中花。" & vbCrLf
            ' 云罩层城格's first verse line begins 浓云点点布天涯. The pattern line, the two verse lines and
            ' the six heading-and-verse pairs are all built in this one append.
            HexagramFortune.ReportText += vbCrLf & "云罩层城格" & vbCrLf & "浓云点点布天涯，希望长安不见家，春冷花开嫌夜雨，秋深孤雁落寒沙。" & vbCrLf & "人家无子成机变，我枉工夫踏破鞋，借问此身何处好，竹松影里小禅斋。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "遥望危楼不可寻，徘徊谨守戒贪心，一朝天上回春意，蓦地龙门报好音。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "经霜三雁同鸣远，一只孤飞下楚江，后有莲枝三两干，岂期一干自森森。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "多少财源不必求，总然成败有何忧，前程尽有桑榆路，明月清风满玉楼。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "谁知千里却归回，不碍姻缘缘再来，冰上老人传好事，鸳鸯花下不须猜。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外一枝兼一果，开时正值雨和风，晚来桂子馨香茂，兰玉峥嵘满槛中。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "立志欲求终久事，行藏须忌水边鸡，青山绿水多清景，猿鹤悠悠月下啼。" & vbCrLf
        End If

        ' 辛乙 gives 垢卦. With 乙丑 the hour line is 天丙星 with 斋云映日. The 乙酉 line in this block is the
        ' third occurrence of the 缘木求鱼 text.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "乙" Then
            ReportText = "垢卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then HexagramFortune.ReportText += "乙丑时：天丙星－斋云映日－青云得路，指日高升。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then HexagramFortune.ReportText += "乙卯时：天丙星－梨园听乐－忽忧忽喜，得失无常。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then HexagramFortune.ReportText += "乙巳时：天非星－石上栽花－竭力经营，难望成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then HexagramFortune.ReportText += "乙未时：天非星－逆浪网鱼－一生多逆境，行事难得志。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then HexagramFortune.ReportText += "乙酉时：天破星－缘木求鱼－枉费心力，劳而无功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then HexagramFortune.ReportText += "乙亥时：天破星－伐木遇斧－得心应手，事半功倍。" & vbCrLf
            ' The 垢卦 verdict is the only one for that title. Like the others it is independent of
            ' the hour pillar.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命祖宗难靠，亲友无情。欠兄弟之缘，少股肱之力。双手做成家计，独拳创起规模。能干办，会支吾。思量似尽心大，资财有变荣枯。" & vbCrLf
            ' 双鱼戏水格 and 鸳鸯戏水格 (己壬) differ only in their first two characters. A check that matches
            ' only the ending 戏水格 cannot tell these two patterns apart.
            HexagramFortune.ReportText += vbCrLf & "双鱼戏水格" & vbCrLf & "志气孤高且待时，烟波鸿雁各分飞，故园夜雨添芳草，新树春风长嫩枝。" & vbCrLf & "自古路遥知马力，从今久稳生天机，前程自有知音者，不忆当年生子时。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "春去秋来事未宁，且宜随分向前程，天旋地转随机至，不待提携不奋身。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "三雁分飞吴越去，同群到老不知心，湖边蘋藻虽然盛，明月芦花何处寻。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "几回失脚赖人扶，弃故从新事可图，回首桑榆荣盛处，凤楼人报得天书。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯游绿水，娇莺两个并枝啼，残花落叶归春后，鸥鹭纷纷各自飞。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "桃李纷纷实未留，晚来一朵寄枝头，青黄全得栽培力，更有阴功免后忧。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "遇犬一场颠倒闷，惊心原是虎惊蛇，可凭扁鹊施功效，不得危楼路又赊。" & vbCrLf
        End If

        ' 辛丙 gives 同人, written without 卦. With 丙子 the hour line is 天禄星 with 落花流水.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "同人" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then HexagramFortune.ReportText += "丙子时：天禄星－落花流水－辛苦一生，难以积财。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then HexagramFortune.ReportText += "丙寅时：天禄星－蟾宫捉兔－得意非凡，有名无实。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then HexagramFortune.ReportText += "丙辰时：天宽星－磨镜复尘－力能重振门庭，惜多忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then HexagramFortune.ReportText += "丙午时：天宽星－秋堤杨柳－晚景有萧条之象。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then HexagramFortune.ReportText += "丙申时：天赐星－春日花园－依赖祖宗福庇，恐难恃久。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then HexagramFortune.ReportText += "丙戌时：天赐星－夏日寻莲－壮年得子，所欲遂心。" & vbCrLf
            ' This verdict is much shorter than the 己甲 verdict. Verdict length has no effect on
            ' line positions, since each verdict is one report line.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如狂风涉浪，透海穿山。命逢三早三迟，富家事业忧心早，不得安闲子息迟。皆是命中所定。" & vbCrLf
            ' 云翳蟾光格's first line begins 月到避天影自移. All six section verses follow in the same fixed
            ' order.
            HexagramFortune.ReportText += vbCrLf & "云翳蟾光格" & vbCrLf & "月到避天影自移，云开云散各因时，风寒塞远雁无侣，露冷松枯鹤不知。" & vbCrLf & "祖道虽坚须破缺，亲恩纵厚恐分离，春光试问开多少，结果还他一个奇。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "多年枯木复生花，病虎山前露爪牙，一日风云相际会，交驰龙虎作生涯。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天边雁去无踪迹，一只孤飞入五湖，鸣鸿独立芦花畔，却有高人指书图。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "祖道只因声誉大，衣冠重竖旧威仪，如将心事放平易，阴功守得好旌旗。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "紫燕呢喃栖稳处，穿帘入幕断分飞，楼空百尺东风日，推枕披衾听子规。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外一枝花一果，谁知果熟有佳名，多因久积阴功力，善庆流芳在禁城。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "运到好春蛇与犬，杨林且对日斜辉，高山流水人何在，留得芳名在紫微。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "丁" Then
            ' 辛丁 gives 否卦, the same title as 辛己.
            ReportText = "否卦" & vbCrLf
            ' The meaning 晚景颇佳。 has no comma. It is one of the one-clause meanings that a split on
            ' ， leaves whole.
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then HexagramFortune.ReportText += "丁丑时：天毛星－月明夜赏－晚景颇佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then HexagramFortune.ReportText += "丁卯时：天毛星－枯枝待春－穷困之时，须当静心耐守。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then HexagramFortune.ReportText += "丁巳时：天宽星－独立观莲－孤立无助，幸而后嗣甚佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then HexagramFortune.ReportText += "丁未时：天宽星－残花遇雨－晚年防有忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then HexagramFortune.ReportText += "丁酉时：天赐星－云龙遇会－得遇知己，前程远大。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then HexagramFortune.ReportText += "丁亥时：天赐星－凉月逢秋－中年以后，快乐逍遥。" & vbCrLf
            ' The 否卦 verdict here, beginning 此命如风雷之象, differs entirely from the 辛己 否卦 verdict,
            ' beginning 此命将相辅弼之星.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如风雷之象，有声无形。巧中成拙，翻正为邪。得镂三月雨，用似五更潮。虽有多谋，常怀不足。为人替手，少有知心。是亲不是亲，非亲却是亲。妻宜命硬年绵，子息先难后易。若不如此，定有妨克。" & vbCrLf
            ' 雁过高山格 mentions 犬头 and 鼠尾. Such animal words recur in many verses, but the method
            ' never maps them to pillars.
            HexagramFortune.ReportText += vbCrLf & "雁过高山格" & vbCrLf & "雁过高山翼倦飞，且随鸥鹭整毛衣，犬头梢息重重至，鼠尾生涯件件宜。" & vbCrLf & "只为异乡逢故友，得身平地上云梯，从来霖雨啼鹃泪，不得井腾定不归。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "芝兰异草人称瑞，君子皈依人所钦，积庆流芳终叶吉，黄童白发遇知音。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋来三雁飞空阔，一个孤飞入暮霞，多少白萍红蓼岸，且随渔父宿芦花。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "若遇鼠牛添气象，此时平地趁峥嵘，知音多在西南上，提挈仙郎上玉京。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "成性皆无难许事，姻缘须见在和容，清风明月为知己，独占寒衾在晚钟。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "一树花残一树果，东君留意更殷勤，采门久待来奇玉，雅意桑榆称夙心。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "牛羊灾蹇重重至，坷坎纵寅至卯愁，卢扁不能施妙手，空留明月在秦楼。" & vbCrLf
        End If

        ' 辛戊 gives 大有, written without 卦. With 戊子 the hour line is 天印星 with 沼鳞入海.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "戊" Then
            ReportText = "大有" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then HexagramFortune.ReportText += "戊子时：天印星－沼鳞入海－一朝得志，大有作为。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then HexagramFortune.ReportText += "戊寅时：天印星－衣锦扁舟－得意而归，不忘其本。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then HexagramFortune.ReportText += "戊辰时：天驹星－枯木待春－穷困无聊，宜静以待时。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then HexagramFortune.ReportText += "戊午时：天驹星－远寺鸣钟－功成身退，声名及于四方。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then HexagramFortune.ReportText += "戊申时：天极星－高树栖鹤－择主而事，得显长才。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then HexagramFortune.ReportText += "戊戌时：天极星－秋水芙蓉－立志清洁，一生可无忧虑。" & vbCrLf
            ' The 大有 verdict begins 此命有刚权, and no other block writes the title 大有.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命有刚权，多胆志。机谋机变，高人钦仰，小人憎嫌。头防破而复成，忌施恩而反怨。富贵尽从辛苦得，老年记取少年时。" & vbCrLf
            ' 云雾连山格 follows the usual two-line pattern verse.
            HexagramFortune.ReportText += vbCrLf & "云雾连山格" & vbCrLf & "重云叠雾山深处，独马单枪莫退心，自损三千赢百万，归来衣紫满腰金。" & vbCrLf & "等闲掘石多逢玉，砍地栽花尽作林，征战场中牢著脚，得时方始有知音。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "青松翠柏出蓬蒿，换叶移根节勤高，天水清河为外经，陈留随石老东臯。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "空中雁字纷飞后，独向淮江兴自长，贵禄两重羊犬发，桑榆频贺李周张。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "南山绿翠北山青，遇合因循赖主盟，谁信今朝麾节下，兵随印转在重威。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯初度依鱼水，风急池塘亦有波，吴越潇湘烟水阔，再寻鸥鹭听渔歌。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "隔墙桃李竞芬芳，更有田园桂子香，龙虎羊猴终获福，门庭荣旺有圭璋。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "走马归来事可惊，小溪之畔有灾星，知机早作山中将，水近楼台总是春。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "己" Then
            ' Second 否卦 of the 辛 group, after 辛丁.
            ReportText = "否卦" & vbCrLf
            ' 辛己 gives the second 否卦. With 己丑 the hour line is 天贯星 with 秋风落叶, and with 己卯 it is
            ' the 寒潭下钓 line shared with 庚己 and 辛甲.
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then HexagramFortune.ReportText += "己丑时：天贯星－秋风落叶－中年以后，事多失败。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then HexagramFortune.ReportText += "己卯时：天贯星－寒潭下钓－不走熟路，劳而无功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then HexagramFortune.ReportText += "己巳时：天车星－披云望月－暂时困顿，希望即在目前。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then HexagramFortune.ReportText += "己未时：天车星－井鳞出沼－久困之后，可望发达。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then HexagramFortune.ReportText += "己酉时：天刑星－黄花待霜－操守坚洁，遇灾无害。" & vbCrLf
            ' This 登楼望月 line matches the 癸庚 庚辰 line after the star word for word (得人提拔，结果甚佳). The
            ' 壬甲 甲子 line uses the same image with 得人扶助，结果堪佳.
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then HexagramFortune.ReportText += "己亥时：天刑星－登楼望月－得人提拔，结果甚佳。" & vbCrLf
            ' The verdict here begins 此命将相辅弼之星. Its text shares no line with the other 否卦 reading.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命将相辅弼之星，文武股肱之宿。心无私曲，性有刚柔。能救能放，会吉会凶。一生衣禄不相亏，到老寿元终不少。爱闻胜争强，会分青理白。妻宜命硬，可保延长。" & vbCrLf
            ' 玉碾连环格 has the usual two verse lines. The second line ends 开弓一矢中鸾凤。 before the blank
            ' line and 基业.
            HexagramFortune.ReportText += vbCrLf & "玉碾连环格" & vbCrLf & "箭排星斗透寒光，月照天书降上苍，三唱鸡声朝北阙，一轮兔魄出东方。" & vbCrLf & "倚山磨剑先寻石，琢玉成环不怕刚，两只眼看华表柱，开弓一矢中鸾凤。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "黄金白玉非身宝，守己宁心有药方，遇犬逢龙终显达，因人待势却馨香。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "塞绝雁飞空接水，悲鸣一只向萧湘，红蓼白萍盈两岸，云溪芦苇几凄凉。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "堪叹牛拖双尾走，安知虎尾鼠头来，建功自不如前代，终在凌烟阁上排。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "潭府放开龙尾扇，玉人独立在高堂，若还心地平如掌，月下仙人有主张。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "名花玉树来结实，青黄留与一双双，最是晚来丹桂茂，朱门滚滚弄圭璋。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "艰难幸遇荣华处，未免魂消一梦间，不是水鸟能作崇，也应气势不安闲。" & vbCrLf
        End If

        ' 辛庚 gives 履卦. With 庚子 the hour line is 天刑星 with 蛱蝶穿花.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "履卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then HexagramFortune.ReportText += "庚子时：天刑星－蛱蝶穿花－忙忙碌碌，一事无成。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then HexagramFortune.ReportText += "庚寅时：天刑星－石丛下钓－障碍重重，难望得志。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then HexagramFortune.ReportText += "庚辰时：天孤星－雪里青松－家不失志，晚景优游。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then HexagramFortune.ReportText += "庚午时：天孤星－晓日穿林－少年作事辛勤。" & vbCrLf
            ' This 帐内鸣琴 line matches the 辛壬 壬子 line after the star word for word (胸多智谋，能立大功). Only
            ' 天莺星 and 天藻星 differ.
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then HexagramFortune.ReportText += "庚申时：天莺星－帐内鸣琴－胸多智谋，能立大功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then HexagramFortune.ReportText += "庚戌时：天莺星－雪里携琴－苦中得乐，无灾无害。" & vbCrLf
            ' The 履卦 verdict begins 此命劳心费力. 履卦 is written by no other block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命劳心费力，作事辛勤。般般亲手，件件当心。知心者少，吃饭者多。不是惜花春起早，皆因爱月夜眠迟。家中七件经营事，除却心知别有谁。有外方奔波缘，无家中安闲乐。" & vbCrLf
            ' 鱼龙波浪格's first line is 六亲对面不相同. Its second verse line contains the image 缘木求鱼, which
            ' shows up here only as verse text, not as an hour image.
            HexagramFortune.ReportText += vbCrLf & "鱼龙波浪格" & vbCrLf & "六亲对面不相同，半是成孤半是空，鸿雁分飞秋塞外，鱼龙混杂碧波中。" & vbCrLf & "打猿失兔空劳力，缘木求鱼错用功，到得五湖明月上，飞升直到广寒宫。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "分定不须空计较，皆因君命值空亡，奋拳独立平安地，自有高人为主张。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "长江三雁分飞去，一只孤飞对月明，来往不知天地阔，养生不必过边城。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "运限时逢蛇共犬，水消火灼也生光，奏捷高名姓氏香，知音三箭天山定。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯有宿缘，分飞南北再团圆，几多鸥鹭草塘上，月照瑶池看水仙。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙畔花开三果旺，儿童半百去还来，鼎分各立扶持势，中有调羹人在哉。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "快意正骑牛马上，可怜门巳掩黄昏，晚来催落残星月，春去秋来永远程。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "辛" Then
            ' 辛辛 is the equal-stem case for this group.
            ReportText = "乾卦" & vbCrLf
            ' 辛辛 gives 乾卦. With 辛丑 the hour line is 天荫星 with 画饼充饥.
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then HexagramFortune.ReportText += "辛丑时：天荫星－画饼充饥－一生事业，过眼皆空。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then HexagramFortune.ReportText += "辛卯时：天荫星－卞和泣玉－怀才不遇，徒唤奈何。" & vbCrLf
            ' 更残望月 appears here with the meaning 晚年境况萧条, unlike the 辛甲 and 癸癸 lines, which share
            ' 好景不长，枉费心机. The image alone does not fix the meaning.
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then HexagramFortune.ReportText += "辛巳时：天困星－更残望月－晚年境况萧条。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then HexagramFortune.ReportText += "辛未时：天困星－寒潭遇雨－处境清贫，更多忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then HexagramFortune.ReportText += "辛酉时：天秘星－瓶内梅花－立命强硬，恐防克妻。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then HexagramFortune.ReportText += "辛亥时：天秘星－春花秋月－自少至老，事事如意。" & vbCrLf
            ' The 乾卦 verdict begins 此命不因祖业而立身. 乾卦 occurs only in this block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命不因祖业而立身，不靠六亲而吃饭。衣食如春草，不种自然生。莫怜弃旧怜新，惟有信小成大。著破铁鞋无觅处，得来全不费工夫。" & vbCrLf
            ' 石上灵芝格 is the pattern for 辛辛. Its sections follow the usual order.
            HexagramFortune.ReportText += vbCrLf & "石上灵芝格" & vbCrLf & "顽金煅炼方成器，石上灵芝根不异，鸿雁孤飞去不归，云霄有路终须济。" & vbCrLf & "昔年事业在何方，分付东君笑一场，试看后园花果树，晚来丹桂一枝芳。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "池内芙蓉水上开，竹松方是雪中栽，栋梁梧槚当时用，绿水求鱼无后灾。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋空鸿雁潇湘远，一只孤飞转塞边，寄语胡儿休事猎，往来南北一般飞。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "运至终须得大财，羊鸡水口出尘埃，知音一箭天边去，稳坐瑶池真快哉。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "春来两朵桃花发，月下鸳鸯不久长，月缺再圆人事好，晚来鸥鹭满池塘。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花发名园异果收，青黄累累缀枝头，莺啼燕语情尤切，燕去鸿来春复秋。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "龙奋雷中惊空处，龙头羊角两分离，青山如故水流远，梦后不知有子规。" & vbCrLf
        End If

        ' 辛壬 gives 讼卦. With 壬子 the hour line is 天藻星 with the 帐内鸣琴 text shared with 辛庚 庚申.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "讼卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then HexagramFortune.ReportText += "壬子时：天藻星－帐内鸣琴－胸多智谋，能立大功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then HexagramFortune.ReportText += "壬寅时：天藻星－深谷栽花－求名求利，发迹甚迟。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then HexagramFortune.ReportText += "壬辰时：天恍星－屋下藏金－辛苦一生，毫无实际。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then HexagramFortune.ReportText += "壬午时：天恍星－古镜重磨－门庭衰落，终有重振之日。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then HexagramFortune.ReportText += "壬申时：天钺星－曲巷推车－磨难重重，怕事劳苦。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then HexagramFortune.ReportText += "壬戌时：天钺星－破船载宝－虽有财运，须防得而复失。" & vbCrLf
            ' The 讼卦 verdict begins 此命名为三刑恶曜. 讼卦 appears in no other block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命名为三刑恶曜，七煞凶星。人命直之，伤皮破肉。十相不全，口眼歪斜。心性易嗔易喜，所为少吉多凶。不戒三厌五荤，定主一斑半点。伤妻并害子，破祖乃成家。" & vbCrLf
            ' 月勃金星格 contains 金星 in its name, so a report-wide search for 星 also hits the pattern
            ' name, not only the hour line's star.
            HexagramFortune.ReportText += vbCrLf & "月勃金星格" & vbCrLf & "月勃金星大白名，提刀披发性狰狞，天高孤雁不入队，林静豺狼相与争。" & vbCrLf & "有志四方时未遇，无心万里运方亨，不如收拾从前事，落得清闲一老生。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "岭间花发终朝雨，空有春光花未语，一日融融阳气回，园林方有莺花至。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "江楼凝望楚云阔，五雁成行归未得，东风浩荡过边关，飘落南方花满陌。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "运至须骑牛马背，中年胜似旧年时，功名富贵都由我，我若修时也易为。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "空澄万里天光碧，明月再从云里出，鸳鸯飞去又还偕，鸥鹭纷纷塘上立。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春暮花开留一果，一枝秋霁弄青黄，到头终有蟠桃熟，也伴金娥助寿觞。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "运逢牛马却多艰，遇犬安然过远山，流水落花春寂寂，也如白鹭共鸥闲。" & vbCrLf
        End If

        ' 辛癸 gives 遁卦. With 癸丑 the hour line is 天福星 with 泥途走马.
        If BaziChart.PillarNames(1) = "辛" And BaziChart.PillarNames(7) = "癸" Then
            ReportText = "遁卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then HexagramFortune.ReportText += "癸丑时：天福星－泥途走马－困顿下位，终有发达之日。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then HexagramFortune.ReportText += "癸卯时：天福星－小船入海－度量宽洪，人多归向。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then HexagramFortune.ReportText += "癸巳时：天创星－浮云蔽月－小有凶灾，不足为害。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then HexagramFortune.ReportText += "癸未时：天创星－浪里行舟－历尽艰辛，终能成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then HexagramFortune.ReportText += "癸酉时：天将星－饥鸟投林－施恩不求人报。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then HexagramFortune.ReportText += "癸亥时：天将星－柳絮飘风－威力甚大，令人望风而倒。" & vbCrLf
            ' The 遁卦 verdict is short and begins 此命玉堂之曜.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命玉堂之曜，金马之星。平生衣禄丰厚，到老退神重大。施恩处亏中吃亏，只因度量宽洪。百事少忧愁，不皱眉。" & vbCrLf
            ' 宝剑重磨格 closes the 辛 group. With 辛 in PillarNames(1), every remaining test in this
            ' method is false.
            HexagramFortune.ReportText += vbCrLf & "宝剑重磨格" & vbCrLf & "吹毛宝剑是金精，尘土泥埋暗不明，排石再磨龙虎地，脑光交射斗牛星。" & vbCrLf & "江边雁阵断复续，苑内花枝落又荣，一旦关山逢巨眼，万花深处马嘶声。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "平生志气与天齐，防险登天未有梯，若问桑榆田地阔，牛龙蛇马亦相期。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天边二雁各分飞，吴越潇湘只自知，回首白云孤鹜下，白萍红蓼映斜晖。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "杜鹃枝上怨春归，人向江滨事事宜，满眼公侯相应合，凤凰栖稳碧梧枝。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "彼美人兮天一方，移桃栽杏傍馨香，草塘鸥鹭多欢合，菊圃霜浓梦一场。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "蟠桃枝枝桂花香，一半青黄一半伤，堪笑鲤庭朱紫晚，圭璋冠冕列成行。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "偕问龙蛇鸡犬猴，长江得水逝东流，锦帆归去东南上，本有高人借一筹。" & vbCrLf
        End If

        '*****************四柱天干为壬*************************
        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "甲" Then
            ' The 壬 group keeps the 甲 through 癸 order of PillarNames(7), ten blocks in all.
            ReportText = "屯卦" & vbCrLf
            ' 壬甲 gives 屯卦. With 甲子 the hour line is 天禄星 with 登楼望月 and the meaning 得人扶助，结果堪佳.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then HexagramFortune.ReportText += "甲子时：天禄星－登楼望月－得人扶助，结果堪佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then HexagramFortune.ReportText += "甲寅时：天禄星－枯井金鳞－为贫所困，怀才不遇。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then HexagramFortune.ReportText += "甲辰时：天将星－秋堤杨柳－中年以后，境况萧条。" & vbCrLf
            ' 残花遇雨 also appears under 辛丁 丁未, with 晚年防有忧患 against 暮年尚有忧患 here.
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then HexagramFortune.ReportText += "甲午时：天将星－残花遇雨－暮年尚有忧患。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then HexagramFortune.ReportText += "甲申时：天贵星－牡丹芙蓉－一生快乐，名利双全。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then HexagramFortune.ReportText += "甲戌时：天贵星－舟归平浦－一生得享安闲之福。" & vbCrLf
            ' The 屯卦 verdict begins 此命有机谋操略. 屯卦 is unique to this block.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命有机谋操略，会用施为。财帛可图，利名不失。坚心守耐，心正不怕壁邪。只防骨肉，亲者如同陌路人。若是离乡千里去，不精神处也精神。" & vbCrLf
            ' 松透旧林格 has the usual two verse lines.
            HexagramFortune.ReportText += vbCrLf & "松透旧林格" & vbCrLf & "乔松直达岁寒林，江畔崖凝不可侵，水面鸳鸯情默默，天边鸿雁影沉沉。" & vbCrLf & "花枝攀折曾经手，名利赢输未称心，只待跟随牛马足，一呼百诺万人钦。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "潇湘雁叫迷踪迹，吴越相离南北遥，孤鹜晚霞相映照，一声鹤泪在云臯。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天变雁叫声嘹呖，两两双飞向楚天，日暮鸿归红蓼岸，几多鸥鹭下平田。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "雨霁园林花发迟，春归莺燕逐芳菲，江边有鹿可相伴，独把丝纶上钓矶。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "映水桃花徹底明，鸳鸯成对好相侵，谁知雨骤风狂后，月缺花残两背盟。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "庭畔好花空艳冶，莺啼绿柳数声娇，借庇西墙终未稳，只因厨马上平桥。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢年遇犬不须忙，自有高人为主张，谁道平登多路远，岂期风雨动离肠。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "乙" Then
            ' 壬乙 repeats 升卦 from 己乙 in the 己 group; the two readings share only the title.
            ReportText = "升卦" & vbCrLf
            ' 壬乙 gives the second 升卦. With 乙丑 the hour line is 天暗星 with 披云对月 and 安分守己. The 癸甲 甲申
            ' line writes 安分守纪, one character different.
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then HexagramFortune.ReportText += "乙丑时：天暗星－披云对月－安分守己，无忧无虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then HexagramFortune.ReportText += "乙卯时：天暗星－枯木逢春－祖业凋零，自有生机。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then HexagramFortune.ReportText += "乙巳时：天沉星－松柏岁寒－立志坚定，虽贫无害。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then HexagramFortune.ReportText += "乙未时：天沉星－漏网张鱼－先败后成，人人起敬。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then HexagramFortune.ReportText += "乙酉时：天赐星－风飘柳絮－依附贵人，发迹自易。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then HexagramFortune.ReportText += "乙亥时：天赐星－崖下走马－到处有人保护，不用忧虑。" & vbCrLf
            ' This verdict has no link to the 己乙 升卦 verdict.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命在天为混沌晦明之曜，在地为重浊昏迷之宿。有始无终，忘前失后。与朋友交，易聚易散。六亲三喜两忧，只宜半俗半空，方许图名图利。妻儿见破，祖业难招。亦宜三姓同居，不宜一身自立。" & vbCrLf
            ' The pattern verse for 玉碗蟠桃格 uses five-character phrases, but the six section verses
            ' after it keep seven-character phrases. Verse length can change within one reading.
            HexagramFortune.ReportText += vbCrLf & "玉碗蟠桃格" & vbCrLf & "顽石韫真玉，寒砂杂碎金，异乡当勉力，故国省劳心。" & vbCrLf & "有意花须谢，无心柳布阴，要求真宝处，须向水边寻。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "海上骊珠人不识，龙翔凤舞始成真，黄金百炼精光现，得遇高人近紫宸。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "二雁高飞一只低，云垂路塞径难飞，悲鸣两两天边去，一个凄凉入翠微。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "改旧换新须异话，无缘却是有缘人，前程尽有吹嘘客，水口相逢是要津。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "网徹浮鱼须遇潮，鸳鸯鸥鹭两相饶，月明星朗人何在，灵鹤虚传羽架桥。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "桃李二花并一果，晚来一果异常红，桑榆晚景森森茂，芝桂方菲满眼中。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "见虎奔山走兔园，子规啼处泪斑斑，清风明月随时有，鹤在青霄自往还。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "丙" Then
            ' 既济 is written without 卦, like 明夷.
            ReportText = "既济" & vbCrLf
            ' 壬丙 gives 既济. With 丙子 the hour line is 天厨星 with 雪天行程.
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then HexagramFortune.ReportText += "丙子时：天厨星－雪天行程－命穷志坚，终能成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then HexagramFortune.ReportText += "丙寅时：天厨星－秋叶飘风－穷困之时，自有贵人提拔。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then HexagramFortune.ReportText += "丙辰时：天柱星－洞里鸣琴－一生得享清闲之福。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then HexagramFortune.ReportText += "丙午时：天柱星－春日牡丹－少年发达，直上青云。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then HexagramFortune.ReportText += "丙申时：天遂星－寒萤散火－所作事业，难以恃人。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then HexagramFortune.ReportText += "丙戌时：天遂星－枯枝生花－失败之后，乃有转机。" & vbCrLf
            ' This verdict contains the word 既济, the same as the title.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命为人见快，作事敢为。不曾大胆小心，岂肯巧言令色。一心中正，反遭衔怨冤仇。百事辛勤，也带官刑口舌。既济于人行好处，一场忧闷自招来。" & vbCrLf
            ' This pattern verse and the one in the 壬乙 block use five-character phrases, so verse
            ' lines have no fixed length.
            HexagramFortune.ReportText += vbCrLf & "猿戏松林格" & vbCrLf & "雨后山重秀，云开月再圆，世情皆好处，心事合天然。" & vbCrLf & "雁落孤崖远，花开两果鲜，虎腰遭白刃，牛角换朱弦。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "车倒命推再正扶，休嗟难历在迷途，知音提挈西京去，收览江山入画图。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "天边并飞双雁字，孤飞一只在遥天，紫荆花下人垂泪，棠棣芳菲色不鲜。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "自有贵人相接引，重荣重禄再操持，青山绿水多游览，燕语莺啼有尽期。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "改调琴中寻一曲，杂弦尤恐不知音，但看明月清风夜，鹤泪猿啼怨不平。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "风狂雨大花因少，淡荡秋光三果垂，枝上青黄相间错，桑榆月下子规啼。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "兔走鸡啼好过关，春归月落下重山，楼间老雁空惆怅，闲笑浮屠问阿难。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "丁" Then
            ' 壬丁 gives 比卦, the same title as 壬己.
            ReportText = "比卦" & vbCrLf
            ' 壬丁 gives the first 比卦. With 丁丑 the hour line is 天游星 with 积雪成山.
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then HexagramFortune.ReportText += "丁丑时：天游星－积雪成山－亲友尽是假意，难以靠傍。" & vbCrLf
            ' This line uses the image 残更望月 with 好景不常. The 辛甲 and 癸癸 lines use 更残望月 with 好景不长, so
            ' neither the image nor the meaning matches them character for character.
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then HexagramFortune.ReportText += "丁卯时：天游星－残更望月－好景不常，枉费心机。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then HexagramFortune.ReportText += "丁巳时：天穿星－月中捉兔－辛苦一生，有名无实。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then HexagramFortune.ReportText += "丁未时：天穿星－梅花雪月－乐天知命，一世无愁。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then HexagramFortune.ReportText += "丁酉时：天福星－月色穿帘－晚景甚佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then HexagramFortune.ReportText += "丁亥时：天福星－危楼望月－不避艰险，自得佳境。" & vbCrLf
            ' The 比卦 verdict here begins 此命如月被云遮.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如月被云遮，似镜却生尘。劳心著力，独自成立。六亲冷炭不相投，二姓参差难得合。在家啾啾唧唧，出外喜喜欢欢。瓜甜蒂苦，事无十全。风高浪险自摇船，忧乐尽从心上过。辛苦莫怪，安稳有期。黄连甘草合根生，甜苦一般同一处。" & vbCrLf
            ' 雁宿芦江格 is the pattern for 壬丁.
            HexagramFortune.ReportText += vbCrLf & "雁宿芦江格" & vbCrLf & "云收月巳到中天，雪压孤松老更坚，凤宿梧桐终有分，雁飞芦苇怨无缘。" & vbCrLf & "离方独自生风火，兑位难行逆水船，百炼千磨心不变，依然还我旧青毡。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "手持弧矢射方隅，立志孤高壮士图，三箭天山终有日，逢羊遇犬问前途。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "空中孤雁沙汀去，飘落芦花竟不寻，回首白云斜月暮，两重山外问佳音。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "难得侯门终有路，维持只恐不劳心，阴功大积阴人福，凤阁龙楼何处寻。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "偶得鸳鸯终未稳，池塘鸥鹭却相依，斜阳芳草多惆怅，不见琼花空见枝。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "莺踏花翻逢宿雨，果成未敢轻相许，栽培著力早修持，人在玉堂相对语。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若遇猴龙时节至，闲花带露压阑干，月斜猿鹤空惆怅，丹桂青松竹满山。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "戊" Then
            ' 壬戊 gives 蹇卦, the same title as 壬癸.
            ReportText = "蹇卦" & vbCrLf
            ' 壬戊 gives the first 蹇卦. With 戊子 the hour line is 天宝星 with 雁宿蓝田.
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then HexagramFortune.ReportText += "戊子时：天宝星－雁宿蓝田－孤身远出，到后怀璧而归。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then HexagramFortune.ReportText += "戊寅时：天宝星－掘地栽葵－根深蒂固，官运亨通。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then HexagramFortune.ReportText += "戊辰时：天圭星－旷屋安眠－心地宽洪，无忧无虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then HexagramFortune.ReportText += "戊午时：天圭星－林里鸣莺－一生得内助之力。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then HexagramFortune.ReportText += "戊申时：天财星－月照寒潭－失意之时，自有贵人扶助。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then HexagramFortune.ReportText += "戊戌时：天财星－良马陷泥－目前困顿，终必飞黄腾达。" & vbCrLf
            ' The 蹇卦 verdict here begins 此命性刚胆大.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命性刚胆大，志气轩昂。作事藏机，出言压众。挺挺若寒松独秀，娟娟如孤月独明。六亲不相投，兄弟难共处。聚中有散，败中有成。贵人相敬必提携，不作偎衰痴蠢客。叹时运快，好事见迟。一遇知己，官荣极品。" & vbCrLf
            ' 金玉满堂格 follows the usual layout.
            HexagramFortune.ReportText += vbCrLf & "金玉满堂格" & vbCrLf & "江边鸿雁泪秋风，一个飞来占叶丛，无分一毫难得遇，有缘千里也相逢。" & vbCrLf & "三秋老桂双枝秀，千岁蟠桃一果红，若得贵人乘宝马，满堂金玉绮罗中。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "反覆颠连运却艰，几多人事叹间关，逢羊遇犬重回首，即鹿乘牛在两山。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁飞鼎势分南北，一只孤鸿下碧滩，雨霁白萍红蓼岸，渔舟钓月自回还。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "霹雳一声雷雨至，龙飞凤舞降嘉祥，优游人在高楼坐，鲲化为鹏上玉堂。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "瑶琴再调弦因断，月缺花残泪洒襟，燕子巢空人懊恼，高山流水少知音。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "春暮花残留一果，晚来一果最鲜红，喜见桑榆枝叶茂，牧童横笛弄清风。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "逢羊遇犬登云路，人事参商梦断时，堪叹百年荣显事，春风浩荡日迟迟。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "己" Then
            ' Second 比卦 of the 壬 group, after 壬丁.
            ReportText = "比卦" & vbCrLf
            ' 壬己 gives the second 比卦. With 己丑 the hour line is 天破星 with 缺月重圆. 天破星 is the star for
            ' the first hour pair in five blocks: 己丙, 庚辛, 辛乙, 壬己 and 壬庚.
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then HexagramFortune.ReportText += "己丑时：天破星－缺月重圆－事多拂逆，而且命犯双妻。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then HexagramFortune.ReportText += "己卯时：天破星－云开望月－先凶后吉，事事称心。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then HexagramFortune.ReportText += "己巳时：天镇星－花开满树－一生处繁华之境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then HexagramFortune.ReportText += "己未时：天镇星－腰缠骑鹤－满载而归，是乃大富之命。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then HexagramFortune.ReportText += "己酉时：天快星－游渔得路－性情活泼，行事一无阻碍。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then HexagramFortune.ReportText += "己亥时：天快星－浮萍水阔－行踪无定，到处获利。" & vbCrLf
            ' The verdict here begins 此命能装饰外景.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命能装饰外景，爱结识好人。立志孤高，天性聪明。作事无私曲，为人有直肠。敢出大言，不怕小人招忌。背后怪，相逢见面即相亲。凶中有救吉神多，作事美中成不美。" & vbCrLf
            ' 雁过衡阳格 is the pattern for 壬己.
            HexagramFortune.ReportText += vbCrLf & "雁过衡阳格" & vbCrLf & "云一重兮水一重，蓬莱仙境在其中，雁行历历离秋浦，鸳侣翩翩逐晚风。" & vbCrLf & "月到更兰人已散，云行尽处路无通，君家问我前程事，别有花开满树红。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "平生爱作成人事，费尽工夫惹事非，惟有阴功相保佑，青松翠竹可相依。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "惊起群鸿飞四散，风吹孤雁过衡阳，潇湘风雨凄凉后，横笛一声空断肠。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "艰历晚年乘虎马，借他势力作功名，困时游乐秋江畔，车马桑榆万里程。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "堪叹鸳鸯池内戏，秋来独自立沙汀，惟有鸟鹊伴知己，一川芦苇最青青。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "梅蕊早开三四朵，雪中零落一枝红，西墙斜出好花果，回忆东皇造化工。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "蛇化为龙人事好，不成功处也成功，只因失却当时愿，推枕披衣听晚钟。" & vbCrLf
        End If

        ' 壬庚 gives 节卦. With 庚子 the hour line is 天破星 with 平朝浅水.
        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "节卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then HexagramFortune.ReportText += "庚子时：天破星－平朝浅水－一生安稳，毫无忧虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then HexagramFortune.ReportText += "庚寅时：天破星－春鸟出谷－少年得意，步步高升。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then HexagramFortune.ReportText += "庚辰时：天真星－井内金鳞－混迹热闹场中，无灾无害。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then HexagramFortune.ReportText += "庚午时：天真星－汲水引泉－竭力经营，处处获利。" & vbCrLf
            ' 掘井无泉 with 枉费心力，劳而无功 carries the same meaning as the 缘木求鱼 lines and as 穿井无泉 under 癸己.
            ' The meaning alone does not identify the image, star or pillar.
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then HexagramFortune.ReportText += "庚申时：天快星－掘井无泉－枉费心力，劳而无功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then HexagramFortune.ReportText += "庚戌时：天快星－旱苗逢雨－穷困之时，幸有好人相逢。" & vbCrLf
            ' The 节卦 verdict begins 此命刑煞重.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命刑煞重，退神多。若不破祖凋亲，定见折指截发。命带金神七煞，若向竹院松间，做个清闲好人，不若闹市丛中，做个名利之客。担重担轻自肩挑，替力回首无一个。若灭无明之嗔人，不安乐处也安乐。" & vbCrLf
            ' 换骨成仙格 is the pattern for 壬庚.
            HexagramFortune.ReportText += vbCrLf & "换骨成仙格" & vbCrLf & "到处为家未是家，山中最好作生涯，月从海上三更静，雁过云边万里赊。" & vbCrLf & "艳艳浓芳嫌旖旎，重重疏影喜横斜，醉眠莺觉身无梦，自汲寒泉煮嫩茶。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "南园北宅闲风月，人遇重山始见金，住处不如当运处，水边人自万家春。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "远历天边鸿雁过，南来各自宿芦花，梧桐凋尽秋风恶，月落孤云逐暮鸦。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "一重欢喜一重惊，借势因人自有成，莫叹少年荣辱事，梅花雪里更香清。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "准拟携琴上翠楼，春来鸳侣好相求，只因花落多风雨，欲度清波乏小舟。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "秋暮园中三果熟，斜枝留得凤凰奇，全凭阴德栽培力，红白周旋晚更宜。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "正愁白虎身边过，独守松关卧不宁，回首修行惊梦觉，青山绿水问前程。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "辛" Then
            ReportText = "需卦" & vbCrLf
            ' 贪狼星 here and 玉兰星 two lines below are stars without the 天 prefix. Both still take
            ' three characters at indexes 4 to 6.
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then HexagramFortune.ReportText += "辛丑时：贪狼星－一箭穿云－弃文学武，直上青云。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then HexagramFortune.ReportText += "辛卯时：贪狼星－稔岁仓库－生长富贵之家，无忧无虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then HexagramFortune.ReportText += "辛巳时：玉兰星－牛眠春草－饱食安居，一生快乐。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then HexagramFortune.ReportText += "辛未时：玉兰星－石上栽莲－辛苦一生，所得无几。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then HexagramFortune.ReportText += "辛酉时：天喜星－风清月朗－立志清洁，喜气重重。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then HexagramFortune.ReportText += "辛亥时：天喜星－竹径乘筒－优游林下，杖履逍遥。" & vbCrLf
            ' The 需卦 verdict begins 此命如孤高秋夜月.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如孤高秋夜月，冷淡晓霜天。于人不足，做事多磨。热心招口舌，平地起风波。事圆时反缺，人从美成嗟。寻常烦恼，每日奔波。" & vbCrLf
            ' 雁阵横空格 is the pattern for 壬辛.
            HexagramFortune.ReportText += vbCrLf & "雁阵横空格" & vbCrLf & "天高地远难凭翼，两鹤高飞归未及，孤云流水各西东，浪滚浮花枉狼藉。" & vbCrLf & "时不来兮空用心，运若到来不劳力，若教放下一齐和，玉饭金羹好消息。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "孤松枯柏经风雨，换叶移根却茂荣，流水落花春寂寂，两重山外始成名。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "分飞三雁乡关去，一只飘飘过远山，棠棣花开逢骤雨，残枝摧折压阑干。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "迢迢前路未通津，革故从新始见成，万里江山归到底，老来荣显慰平生。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "一对鸳鸯池内立，月明自叹影孤零，红蓼白萍声细细，渔翁钓罢渭溪清。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两朵花开零落尽，秋深一果结枝头，休嗟内外青黄色，只恐桑榆一假愁。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "运退只因鸡犬过，晚来惹出一场愁，冰消瓦解人何在，沧海茫茫送客舟。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "壬" Then
            ' 壬壬 is the equal-stem case for this group.
            ReportText = "坎卦" & vbCrLf
            ' 壬壬 gives 坎卦. With 壬子 the hour line is 天暗星 with 磨铁作针.
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then HexagramFortune.ReportText += "壬子时：天暗星－磨铁作针－刻意经营，到底成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then HexagramFortune.ReportText += "壬寅时：天暗星－春入松林－少年老成，立志甚坚。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then HexagramFortune.ReportText += "壬辰时：天哭星－坐井观天－见识浅小，难成大事。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then HexagramFortune.ReportText += "壬午时：天哭星－盆葵向日－得遇贵人，衣食无忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then HexagramFortune.ReportText += "壬申时：天庚星－旱苗枯槁－一生穷困，无得意之时。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then HexagramFortune.ReportText += "壬戌时：天庚星－凤出逢鸾－一生事业，全仗内助之力。" & vbCrLf
            ' The 坎卦 verdict begins 此命难为父母.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命难为父母，弃别箕裘。兄弟无力，妻子难求。只好清闲冷淡，不宜运用求谋。一番事业两番收，一处身心两处忧。高人钦仰，小人妒忌。因为初年伶俐，反交中路淹留。自有高人相举用，不须骑鹤上杨州。" & vbCrLf
            ' 鱼翻吞藻格 is the pattern for 壬壬.
            HexagramFortune.ReportText += vbCrLf & "鱼翻吞藻格" & vbCrLf & "生计如鱼入水池，事将危处却无危，几番谋算空劳力，三遍经营始遇时。" & vbCrLf & "青草池塘鸳侣散，白萍沙渚雁分飞，洞庭若得秋光好，一派笙歌送客归。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "活计如蝉傍小池，才生羽翼奋高枝，几多思禄千门内，恩禄天然不用疑。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "两雁分飞向吴越，独立天边身不停，狼行千里始得肉，有志他乡不易寻。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "天恩已报朱衣发，终信残年正好闲，禄计千钟须不尽，半归鹤子济双环。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯欢合惊风雨，德重恩深始久长，红蓼白萍鸥鹭盛，绿窗朱户万家香。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "一树花开终结子，掀天揭地振家声，门庭光显桑榆茂，静听寒鸡半夜鸣。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "若逢牛兔未安事，鸡犬相逢始好归，一笑马前人事好，几多风雨在渔矶。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "壬" And BaziChart.PillarNames(7) = "癸" Then
            ' Second 蹇卦 of the 壬 group, after 壬戊.
            ReportText = "蹇卦" & vbCrLf
            ' 壬癸 gives the second 蹇卦. With 癸丑 the hour line is 天灾星 with 掘藏逢金, one character away
            ' from the 庚癸 癸亥 image 掘藏得金.
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then HexagramFortune.ReportText += "癸丑时：天灾星－掘藏逢金－所欲遂心，财源茂盛。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then HexagramFortune.ReportText += "癸卯时：天灾星－降龙伏虎－威力足以服人。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then HexagramFortune.ReportText += "癸巳时：天印星－玉洁冰清－虽有祖业，难以恃久。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then HexagramFortune.ReportText += "癸未时：天印星－出岫闲云－一生得享安闲之福。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then HexagramFortune.ReportText += "癸酉时：天恨星－雨里浮萍－忙忙碌碌，到处都是逆境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then HexagramFortune.ReportText += "癸亥时：天恨星－盆内芙蓉－外貌虽佳，无关实用。" & vbCrLf
            ' This verdict shares no text with the 壬戊 蹇卦 verdict.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命五行安稳，四柱和平。财帛现成，鎡基守旧。名誇里巷，德誉乡邻。只因星犯天灾，合见身生暗疾。财帛易散，一生多是多非。虽然作事退神多，终究还他生富贵。" & vbCrLf
            ' 花柳同荣格 closes the 壬 group.
            HexagramFortune.ReportText += vbCrLf & "花柳同荣格" & vbCrLf & "万里关山东复西，从前世事尽成非，风吹鸿雁离群去，雨打鸳鸯各自飞。" & vbCrLf & "春草花开难结子，秋深叶落独留枝，夕阳斜处风光好，只恐年来不待时。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "重理园林长巨材，经霜带露费培栽，一朝大匠加斤斧，断削光华创凤台。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "飘零三雁芦花去，一只风吹下远洲，岭上寒梅花正发，小楼日望送归舟。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "蓦地贵人来举问，相逢千里获黄金，两重奇遇足心愿，即鹿江边有好音。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "花发忽然惊骤雨，一雷震动两鸳鸯，白萍红蓼相依处，明月清风夜更长。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "槛畔有花开数朵，晚来一果寄枝头，青黄相间多蜂蝶，福禄穰穰自未休。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "运至乘牛骑马去，水鸟终惹一场愁，高山流水知音少，雨复渔翁晚未休。" & vbCrLf
        End If

        '*******************癸****************************************
        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "甲" Then
            ' The 癸 group keeps the 甲 through 癸 order of PillarNames(7) and is the last group
            ' tested. A chart whose PillarNames(1) falls outside 己 to 癸 has passed every test here
            ' without change.
            ReportText = "颐卦" & vbCrLf
            ' 癸甲 gives 颐卦. With 甲子 the hour line is 天晦星 with 青松翠竹.
            If FourPillarsChart.PillarGanZhi(4) = "甲子" Then HexagramFortune.ReportText += "甲子时：天晦星－青松翠竹－晚年到处安乐。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲寅" Then HexagramFortune.ReportText += "甲寅时：天晦星－登楼赏月－得人提拔，渐入佳境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲辰" Then HexagramFortune.ReportText += "甲辰时：天龙星－秋菊春兰－求名求利，事事称心。" & vbCrLf
            ' This meaning joins its two clauses with 。 rather than ，, so splitting the meaning on
            ' ， gives one piece.
            If FourPillarsChart.PillarGanZhi(4) = "甲午" Then HexagramFortune.ReportText += "甲午时：天龙星－崖前走马－历尽艰险。方得安稳之日。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "甲申" Then HexagramFortune.ReportText += "甲申时：天灾星－披云对月－安分守纪，无忧无虑。" & vbCrLf
            ' The image 舟纸内藏金 has five characters, not the usual four. Its dash falls at index 13
            ' and the meaning starts at index 14. Code that slices the image as indexes 8 to 11
            ' cuts it short here; splitting on － gets it right.
            If FourPillarsChart.PillarGanZhi(4) = "甲戌" Then HexagramFortune.ReportText += "甲戌时：天灾星－舟纸内藏金－积资微薄，难以恃久。" & vbCrLf
            ' The 颐卦 verdict begins 此命为人特达.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命为人特达，处事精详。耐事时如弥陀酣睡，不耐事时如金刚擎拳。有刚柔，无滔曲。是非绊足，名利拘身。儿女不知心，亲情尽无义。朝思暮算，五更只得二更眠。千方百计，三限还他一限好。风霜早历千千遍，方做清闲自在人。" & vbCrLf
            ' 秋夜月华格 is the pattern for 癸甲.
            HexagramFortune.ReportText += vbCrLf & "秋夜月华格" & vbCrLf & "月华千里冷中清，孤雁寻群夜半鸣，父母望云从此去，弟兄流水往东倾。" & vbCrLf & "晚来安乐身头稳，早岁奔驰事未成，莫笑春光临赏后，牡丹花下听啼莺。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "乳燕离巢趁翼成，雕梁画栋往来轻，乘风舞向天边去，总领天边万里程。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁飞鼎足过江湖，一只飞啼在帝都，回首春光送归塞，江南梅信定应无。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "骑牛渐渐登云路，遇鼠终须见主翁，提挈帲幪成伟业，持弓逐鹿画屏中。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "明月照窗春寂寂，琴调一曲正凄凉，鸳鸯飞向潇湘外，鸥鹭纷纷下草塘。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "桃花零落随风雨，逝者如斯不可期，谁信后园花再发，枝头一果却希奇。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "满眼金珠观不足，时乎运限不须云，钟鸣漏尽梦何在，杜宇一声催暮云。" & vbCrLf
        End If

        ' 癸乙 gives 蛊卦. With 乙丑 the hour line is 天刑星 with 春后茶寮.
        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "乙" Then
            ReportText = "蛊卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙丑" Then HexagramFortune.ReportText += "乙丑时：天刑星－春后茶寮－表面虽佳，心中实多忧虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙卯" Then HexagramFortune.ReportText += "乙卯时：天刑星－炼石补天－事多失败，难以补救。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙巳" Then HexagramFortune.ReportText += "乙巳时：天耗星－城头松柏－立志孤高，惜乎难以成功。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙未" Then HexagramFortune.ReportText += "乙未时：天耗星－蝇头蛇角－到处须防凶灾。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙酉" Then HexagramFortune.ReportText += "乙酉时：天昌星－明月梅花－清闲自在，快乐逍遥。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "乙亥" Then HexagramFortune.ReportText += "乙亥时：天昌星－衣锦还乡－一生得意，满载而归。" & vbCrLf
            ' The 蛊卦 verdict is one of the shortest verdicts.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命聪明心性，磊落身材。知高低，分轻重。外头好看，心内多忧。与人恩深，小人不足。" & vbCrLf
            ' 鹏鹗搏风格's first verse line opens with the same four characters as its name.
            HexagramFortune.ReportText += vbCrLf & "鹏鹗搏风格" & vbCrLf & "鹏鹗搏风离寨北，飞上高处立乔木，飞腾云雁别衡阳，鸳侣池中自翻覆。" & vbCrLf & "处处花开我未开，开时又被猛风来，一朝谢尽重开处，多少春光遍九垓。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "到得园林花正发，我因何事雪霜坚，一朝阳气回春谷，唤醒当时再少年。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "雁泪空中声呖呖，孤鸿一只自高飞，清风明月为知己，杜宇声声叫翠微。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "艰难险阻久经涉，立志孤高在权业，时来不用苦忧煎，桑榆得禄朝金阙。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "迟日鸳鸯交颈处，岂期反复又惊飞，多因月缺花残后，枯木生芽得所依。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "槛内三花并两果，青黄相伴缀枝头，雪厚霜浓多少事，先凭阴德为修持。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "苦辛笃行马羊期，一醉花残梦转迟，检点平生如幻化，山间猿鹤亦鸣啼。" & vbCrLf
        End If

        ' 癸丙 gives 贲卦. With 丙子 the hour line is 司禄星 with 瓮里鸣琴. 司禄星 and the following 石门星 are two
        ' more stars without the 天 prefix.
        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "丙" Then
            ReportText = "贲卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙子" Then HexagramFortune.ReportText += "丙子时：司禄星－瓮里鸣琴－家虽贫困，幸得知音之人。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙寅" Then HexagramFortune.ReportText += "丙寅时：司禄星－露冷莲房－受人恩德，衣食无忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙辰" Then HexagramFortune.ReportText += "丙辰时：石门星－崖畔落花－祖业有衰败之象。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙午" Then HexagramFortune.ReportText += "丙午时：石门星－花落随风－一生事业，尽行失败。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙申" Then HexagramFortune.ReportText += "丙申时：天昌星－披云见月－静以待时，结果甚佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丙戌" Then HexagramFortune.ReportText += "丙戌时：天昌星－走马花街－处繁华之境，无拂逆之事。" & vbCrLf
            ' The 贲卦 verdict begins 此命说长论短三寸舌.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命说长论短三寸舌，移南换北一生心。苍茫惹出是非来，恩爱反成烦恼出。兄弟各生异念，朋友不遇知心。惺惺反做不惺惺，只为当年运未平。待得青龙行大海，自然平地震雷声。" & vbCrLf
            ' The 收成 verse names the stems 丁壬 (丁壬年上莫行舟). Like 庚辛 in 庚辛's verse, these are text
            ' only.
            HexagramFortune.ReportText += vbCrLf & "金桥为名格" & vbCrLf & "龙楼凤阁紫衣人，原是柴门草户身，性急倦行嫌路远，命亨当遇喜花新。" & vbCrLf & "当时作别皆非友，今日相逢始是亲，试问收成何事业，粉墙门外柳交春。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "上苑名园春意浓，门庭桃李笑春风，年逢五九重回首，常棣联芳禁苑中。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "异枝本是同根生，谁信双枝一干荣，三雁各飞天外去，晚来孤鹭自飞鸣。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "优游福庆不须忧，两处园林不用求，自是重荣重立业，鼎新门户有扁舟。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯同戏碧波心，鸥鹭纷纷不共盟，晚霁落霞红日近，枯杨枝上燕轻盈。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "三枝三朵云中开，风雨相催近夜台，杨柳成阴羊马位，好风催送子规来。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "丁壬年上莫行舟，鸡水相逢有一忧，二八年间多少事，一天星斗下鱼钓。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "丁" Then
            ' 癸丁 gives 剥卦, the same title as 癸己.
            ReportText = "剥卦" & vbCrLf
            ' 癸丁 gives the first 剥卦. Its 丁丑 and 丁卯 lines use 贯索星, the star that also opens the 庚甲
            ' block.
            If FourPillarsChart.PillarGanZhi(4) = "丁丑" Then HexagramFortune.ReportText += "丁丑时：贯索星－暗月虚明－事业失败，心地光明。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁卯" Then HexagramFortune.ReportText += "丁卯时：贯索星－铁镜重磨－立志坚强，重振门庭。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁巳" Then HexagramFortune.ReportText += "丁巳时：天飘星－犬鹰逐鹿－争名夺利，一事无成。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁未" Then HexagramFortune.ReportText += "丁未时：天飘星－春萍泛沼－早年飘泊，四方行踪无定。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁酉" Then HexagramFortune.ReportText += "丁酉时：天游星－黄菊耐霜－操守坚固，虽有灾而无害。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "丁亥" Then HexagramFortune.ReportText += "丁亥时：天游星－归帆顺风－老来万事称心，一路顺风。" & vbCrLf
            ' The 剥卦 verdict here begins 此命主多忧心.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命主多忧心，思虑系绊。恩怨重重，劳心费力。欲达不达，百事蹉跎。六亲冰上炭，儿女眼前花。骨肉须防有鬼祟，萧墙内要起干戈。中年多蹭蹬，灾障业缠磨。受尽辛勤头渐白，身心方始得安和。" & vbCrLf
            ' 鸾镜新磨格 is the pattern for 癸丁.
            HexagramFortune.ReportText += vbCrLf & "鸾镜新磨格" & vbCrLf & "鸾镜尘生暗处多，要明须是再重磨，恩中成怨既如是，破里还圆怎奈何。" & vbCrLf & "曾遇贵人开口笑，也随樵子著烟蓑，老松不改雪霜操，百尺凌云长嫩柯。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "半世迷途旋琢削，平生劳力满蓬船，黄金炼就玉成器，暮向龙楼凤阁前。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "风送雁飞深有序，秋深两两各分飞，迢迢云路飞何在，一在吴山一楚乡。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "良匠施工劳琢削，终身应许器完成，鼠牛相见多奇妙，龙虎交驰摇令名。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "处处明月出云端，有似嫦娥在广寒，保子全凭阴骘佑，春秋多在暮云间。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "墙外枝头花欲放，开时尤虑雨和风，栽培须记阴功力，半有青黄半有红。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "撞见马头并蛇尾，此时切莫过溪桥，舟横野水无人渡，梅柳春来笑雪飘。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "戊" Then
            ' 癸戊 gives 艮卦, the same title as 癸癸.
            ReportText = "艮卦" & vbCrLf
            ' 癸戊 gives the first 艮卦. With 戊子 the hour line is 天暗星 with 路入平坡.
            If FourPillarsChart.PillarGanZhi(4) = "戊子" Then HexagramFortune.ReportText += "戊子时：天暗星－路入平坡－一生不逢险境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊寅" Then HexagramFortune.ReportText += "戊寅时：天暗星－浪里乘舟－历尽艰辛，方能成功。" & vbCrLf
            ' This 乔松栖鹤 line shares its image with 己辛 辛亥 but not its star or meaning.
            If FourPillarsChart.PillarGanZhi(4) = "戊辰" Then HexagramFortune.ReportText += "戊辰时：天权星－乔松栖鹤－栖身高处，得显长才。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊午" Then HexagramFortune.ReportText += "戊午时：天权星－井鳞入海－久困之后，大可发展。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊申" Then HexagramFortune.ReportText += "戊申时：天贵星－秋日芙蓉－中年以后，无忧无虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "戊戌" Then HexagramFortune.ReportText += "戊戌时：天贵星－游蜂结蜜－东奔西走，可望获利。" & vbCrLf
            ' The 艮卦 verdict here begins 此命经营须早.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命经营须早，安闲却迟。风浪里独棹孤舟，山林中夜逢猛虎。尴尬处会脱身，能见机于进退。热诚心肠，杀人口嘴。小事不惊怕，大事会驱除。只嫌亲眷如水，对面分争吴越。莫嫌如此淡，乃命所招也。" & vbCrLf
            ' 雁行风急格 is the pattern for 癸戊.
            HexagramFortune.ReportText += vbCrLf & "雁行风急格" & vbCrLf & "雁行风急楚天高，猛性挥鞭走一遭，尽道失身逢险处，谁知有路得逍遥。" & vbCrLf & "归来懒看台前镜，出去重磨鞘内刀，不是一翻刚胆志，如何平地上云霄。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "殷勤利禄似羊肠，风月无边芝桂香，进遇桑榆篱菊茂，田园景物未寻常。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋深鸿雁各分飞，一个东来一个西，万里云山明月好，岭头先寄好春梅。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "昔日未成安稳地，营家壮力十分劳，逢羊遇犬须通达，父子同荣上九皐。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "势合未知水深浅，有如月缺再团圆，终须名利成恩宠，鸥鹭纷纷上钓船。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "枝头桃李竞馨香，一个青青一个黄，枝干峥嵘荫庇地，满庭朱紫耀金章。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "兔龙年分莫行舟，水近楼台有个忧，人在水晶宫里坐，钓台山下本悠悠。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "己" Then
            ' Second 剥卦 of the 癸 group, after 癸丁.
            ReportText = "剥卦" & vbCrLf
            ' 癸己 gives the second 剥卦. With 己丑 the hour line is 天报星 with 穿井无泉 and the meaning
            ' 枉费心力，劳而无功.
            If FourPillarsChart.PillarGanZhi(4) = "己丑" Then HexagramFortune.ReportText += "己丑时：天报星－穿井无泉－枉费心力，劳而无功。" & vbCrLf
            ' This 登楼赏月 line matches the 癸甲 甲寅 line after the star word for word.
            If FourPillarsChart.PillarGanZhi(4) = "己卯" Then HexagramFortune.ReportText += "己卯时：天报星－登楼赏月－得人提拔，渐入佳境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己巳" Then HexagramFortune.ReportText += "己巳时：天田星－良骥盐车－怀才不遇，屈居下位。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己未" Then HexagramFortune.ReportText += "己未时：天田星－枯井逢雨－经过困难，方有好人相逢。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己酉" Then HexagramFortune.ReportText += "己酉时：天晶星－破屋重修－辛苦一生，得以恢复祖业。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "己亥" Then HexagramFortune.ReportText += "己亥时：天晶星－盆内栽松－虽则安稳，难有大望。" & vbCrLf
            ' This verdict begins 此命性硬气高.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命性硬气高，心慈口直。爱说人是非，多招人疑忌。逢人相敬重，遇事不惊疑。有威权，能发放。几番恩爱反成怨，只因多是热心肠。" & vbCrLf
            ' 青松傲雪格 is the pattern for 癸己.
            HexagramFortune.ReportText += vbCrLf & "青松傲雪格" & vbCrLf & "乔公惯耐雪霜凝，节硬心高不改青，两只雁飞云渺漠，一枝花影月分明。" & vbCrLf & "亲情只作三更梦，骨肉如同一井冰，经过浪涛舟始稳，一帆风送上都京。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "禄位渐高须有险，资财求处自艰难，逢牛过犬朝天阙，即鹿江边衣锦还。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋来三雁飞空阔，一只孤鸣楚汉寒，万里江山看不尽，悠悠云畔任回还。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "寸肠欲断求安乐，回首桑榆泪满襟，尚有知音在西北，不须苦苦强追寻。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "鸳鸯日焕好成双，雨骤风狂不久长，鸥鹭晚来同乐处，柳阴深处桂花香。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "桂枝只因花遇雨，蟠桃两果半青黄，栽培多谢阴功力，堪笑梅花晚更香。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "晚年只为水鸡遇，因此归期没奈何，绿水青山寻旧约，孤猿楚鹤伴渔歌。" & vbCrLf
        End If

        ' 癸庚 gives 损卦. With 庚子 the hour line is 天福星 with 星稀月朗.
        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "庚" Then
            ReportText = "损卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚子" Then HexagramFortune.ReportText += "庚子时：天福星－星稀月朗－为人明达，毫无忧疑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚寅" Then HexagramFortune.ReportText += "庚寅时：天福星－晚春花园－境遇优游，事业兴盛。" & vbCrLf
            ' This 登楼望月 line matches 辛己 己亥 after the star.
            If FourPillarsChart.PillarGanZhi(4) = "庚辰" Then HexagramFortune.ReportText += "庚辰时：天荣星－登楼望月－得人提拔，结果甚佳。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚午" Then HexagramFortune.ReportText += "庚午时：天荣星－高山穿井－竭力经营，不辞劳瘁。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚申" Then HexagramFortune.ReportText += "庚申时：天极星－逆水行舟－一生作事劳苦。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "庚戌" Then HexagramFortune.ReportText += "庚戌时：天极星－秋柳飘风－立志不定，防有忧患。" & vbCrLf
            ' The 损卦 verdict begins 此命作事公平.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命作事公平，为人稳重。不会拗曲作直，却能理白分青。会制度小人，能亲近君子。慕高敬上，好学思贤。只因立性不定，小辈常生妒忌。藏机不露胸中事，来往人情测度难。" & vbCrLf
            ' 崖前松桧格 is the pattern for 癸庚.
            HexagramFortune.ReportText += vbCrLf & "崖前松桧格" & vbCrLf & "松桧凌云岁月深，坚刚不怕雪霜侵，自桃重大千斤担，惯有和平一片心。" & vbCrLf & "语不妄谈难测度，事能高见会沉吟，清贫浊富天排定，莫羡凝愚满屋金。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "莫论成败与艰辛，抱负高明契歹心，幸有一条兴旺路，借他声势作知音。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋来鸿雁飞成对，风急天边阵阵微，吴越分飞无信息，江边独自亦凄凄。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "运到马头消息见，逢羊遇犬自亨通，飞鸣吴越终须遇，此是生前旧主翁。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "雨霁鸳鸯相背立，晚来鸥鹭到沙汀，帘前自有人携手，休拟平生自称情。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "两边园里桂花发，直侯秋深一果存，早向前途行好事，免教晚岁叹伶仃。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "戒性不须贪酒色，多因前事泪连连，回头谨守无危厄，枯木生花色更鲜。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "辛" Then
            ' 大畜 is written without 卦, like 明夷 and 既济.
            ReportText = "大畜" & vbCrLf
            ' 癸辛 gives 大畜, written without 卦. With 辛丑 the hour line is 天恩星 with 秋崖老桂.
            If FourPillarsChart.PillarGanZhi(4) = "辛丑" Then HexagramFortune.ReportText += "辛丑时：天恩星－秋崖老桂－赖有祖宗余荫，衣食无忧。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛卯" Then HexagramFortune.ReportText += "辛卯时：天恩星－见龙在田－得意之时，即在目前。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛巳" Then HexagramFortune.ReportText += "辛巳时：天马星－云龙风虎－会合有时，功成名就。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛未" Then HexagramFortune.ReportText += "辛未时：天马星－浪里乘槎－历尽艰险，方入佳境。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛酉" Then HexagramFortune.ReportText += "辛酉时：天怨星－风里杨花－根基薄弱，不耐劳苦。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "辛亥" Then HexagramFortune.ReportText += "辛亥时：天怨星－苗而不秀－徒有外观，毫无实际。" & vbCrLf
            ' The 大畜 verdict begins 此命会得使风帆.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命会得使风帆，不做瞒心事。爱添闲气力，不吃小便宜。虽然是暗里藏刀，终是成中见破。这边经营犹未定，那边生出一头来。名利成败皆如此，方信惺惺不若呆。" & vbCrLf
            ' 芙蓉映水格 is the pattern for 癸辛.
            HexagramFortune.ReportText += vbCrLf & "芙蓉映水格" & vbCrLf & "艳色芙蓉映水红，不禁寒冷雨和风，花开好看难成实，叶落无期毕竟空。" & vbCrLf & "莫笑根生春浦畔，曾经插入画瓶中，庭前昨夜金风起，不与浮花浪蕊同。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "立身不必求先荫，玉隐石中金在沙，一日良工施大手，真金曜目玉无瑕。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋深雁过江边远，方欲成双又各飞，披览江山多少兴，晚来松竹可相依。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "逢辛恰遇贵人发，草木荣新别有家，此是利名成就处，乘舟载酒问梅花。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "日映杨花清丽处，鸳鸯两对各分飞，晚来鸥鹭纷纷立，渡口舟横近钓矶。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "名苑花开春日暮，秋深一果寄枝头，更加阴骘扶持力，福禄增添得自由。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "待得羊猪期若至，休嗟心事竟成空，更加福佐重回首，明月清风景不穷。" & vbCrLf
        End If

        ' 癸壬 gives 蒙卦. With 壬申 the hour line is 天耗星 with the 月照寒潭 image.
        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "壬" Then
            ReportText = "蒙卦" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬子" Then HexagramFortune.ReportText += "壬子时：天孤星－落花遇雨－一生多失意之事。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬寅" Then HexagramFortune.ReportText += "壬寅时：天孤星－衣锦骑牛－虽有资财，毫无大志。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬辰" Then HexagramFortune.ReportText += "壬辰时：天虚星－池鱼脱网－脱去灾殃，大有作为。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬午" Then HexagramFortune.ReportText += "壬午时：天虚星－秋后牡丹－中年以后，官运亨通。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬申" Then HexagramFortune.ReportText += "壬申时：天耗星－月照寒潭－失意之时，终得贵人扶助。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "壬戌" Then HexagramFortune.ReportText += "壬戌时：天耗星－秋后花生－中生以后，享福无尽。" & vbCrLf
            ' The 蒙卦 verdict begins 此命如枯木逢春.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如枯木逢春，旱苗得雨。经过万等千险阻，方遇无限精神。劳心苦力于四十年前，享福享禄于五旬之内。不是寒冰连底冻，那得梅花满园香。" & vbCrLf
            ' 虎踞梅林格 is the pattern for 癸壬.
            HexagramFortune.ReportText += vbCrLf & "虎踞梅林格" & vbCrLf & "独棹扁舟向晚潮，一生兴废若波涛，帆归西北风初顺，船转东南浪又高。" & vbCrLf & "鸿雁冲开芳草渡，鸳鸯飞散绿杨桥，谁知虎啸山林处，方觉英雄胆气豪。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "巨浪轻舟不用篙，平生兴废几波涛，抱琴直至旌麾下，随逐英雄作富豪。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "秋深寒雁飞空阔，独向芦花月夜愁，惟有梅花冬后发，曾经霜雪更清幽。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "中年消息风光好，梅老经霜始放花，得遇草头并水口，携琴直至五侯家。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "早见鸳鸯相聚处，春风一对戏清漪，回思往事俱成梦，晚霁奇花长异枝。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "三果花开成两果，晚来一果欲悬悬，也知振动家声大，一炷名香答上天。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "忆昔喧喧多口舌，如今幸得己身归，方知衣锦腰金客，急急收竿下钓矶。" & vbCrLf
        End If

        If BaziChart.PillarNames(1) = "癸" And BaziChart.PillarNames(7) = "癸" Then
            ' 癸癸 is the equal-stem case for this group and the second 艮卦, after 癸戊. Being the last
            ' block, its "=" cannot be overwritten by anything after it in this method.
            ReportText = "艮卦" & vbCrLf
            ' 牵牛星 is the last of the stars without the 天 prefix.
            If FourPillarsChart.PillarGanZhi(4) = "癸丑" Then HexagramFortune.ReportText += "癸丑时：牵牛星－更残望月－好景不长，枉费心机。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸卯" Then HexagramFortune.ReportText += "癸卯时：牵牛星－风中点烛－目前富贵，难以恃久。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸巳" Then HexagramFortune.ReportText += "癸巳时：天应星－洗足猎兽－奋发有为，人人畏服。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸未" Then HexagramFortune.ReportText += "癸未时：天应星－漏网张鱼－转败为胜，人人起敬。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸酉" Then HexagramFortune.ReportText += "癸酉时：天堂星－秋月芙蓉－中年以后，无忧无虑。" & vbCrLf
            If FourPillarsChart.PillarGanZhi(4) = "癸亥" Then HexagramFortune.ReportText += "癸亥时：天堂星－桃花逐浪－虽有风波，不足为害。" & vbCrLf
            ' This verdict opens 此命如松栽深岭, and the pattern name on the next line is 松栽深岭格. The
            ' pattern name repeats words from its own verdict.
            HexagramFortune.ReportText += vbCrLf & "判断" & vbCrLf & "此命如松栽深岭，竹挺高轩。根株固宝，节操贞坚。心慈因赋定，性侠出天然。父母堂前客，终身管不全。兄弟云中月，清光半不圆。六亲似雁分飞，夫妻同林宿鸟。回家不待忧煎，儿女三疏两负。莫嫌命里有啾唧，过了风波稳驾船。" & vbCrLf
            ' This append writes the last report text in the method for 癸癸.
            HexagramFortune.ReportText += vbCrLf & "松栽深岭格" & vbCrLf & "少壮操持力健时，争知名利永相依，有根不断階前草，无种难栽岭上梅。" & vbCrLf & "花谢莫嫌桃结早，梅开休怨月来迟，生涯若问何时好，只待龙呤虎啸时。" & vbCrLf & vbCrLf & "基业" & vbCrLf & "名园桃李竞芳菲，势近东南姓字香，再整功名天水阔，才逢五九便荣昌。" & vbCrLf & vbCrLf & "兄弟" & vbCrLf & "棠棣枝头远隔墙，雁飞南北过潇湘，征鸿能向天边食，声价荣高在远方。" & vbCrLf & vbCrLf & "行藏" & vbCrLf & "半世往来经历过，得逢名利喜安然，黄金炼就玉成器，暮过荣华谢上天。" & vbCrLf & vbCrLf & "婚姻" & vbCrLf & "云浓雨骤日方霁，千里相逢月正明，推枕闭门无嚣客，珠帘绿牖隔层层。" & vbCrLf & vbCrLf & "子息" & vbCrLf & "花正开时风雨骤，后园桃李两枝荣，桑榆本有芝兰茂，倚得苍穹乐此生。" & vbCrLf & vbCrLf & "收成" & vbCrLf & "当年有志正营谋，鲲化鹏飞遍九州，鸡犬相逢成一笑，蓬莱山上好优游。" & vbCrLf
        End If

    End Sub

End Module
