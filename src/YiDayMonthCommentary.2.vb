' Produces the month-specific reading for a chart whose day stem is 乙. For each month branch, one
' fixed commentary passage goes into CommentaryText, and rule checks then append short verdict
' strings to BaZiPatternDeterminer.DayLabel. The checks only read counts and pillar texts held by
' StemBranchRules, FourPillarsChart and BaziChart, so those must already describe the same chart
' before InterpretChart is called. Within a month, the shared _flags array records which earlier
' verdict fired, so that later, overlapping checks can stay silent.
Partial Module YiDayMonthCommentary

    ''' <summary>
    ''' Fills CommentaryText with the commentary for the month in monthBranch and appends verdicts to
    ''' DayLabel, but only when dayStem is "乙". For any other dayStem the flags are still cleared
    ''' and nothing else changes. DayLabel is never reset here, so verdicts add to whatever it
    ''' already holds. CommentaryText keeps its previous value when monthBranch matches no month.
    ''' </summary>
    Public Sub InterpretChart(ByRef dayStem As String, ByRef monthBranch As String)
        ' Runs before the stem test so each call starts from cleared flags. The gated checks below
        ' read _flags(1) to _flags(3), and a value left over from a previous chart would wrongly
        ' suppress their verdicts.
        ClearFlags()
        ' This is an exact string comparison, so only the single character 乙 matches. Both
        ' parameters are ByRef, but neither is assigned anywhere in this method.
        If dayStem = "乙" Then
            ' The month tests are separate If blocks rather than ElseIf, but monthBranch never
            ' changes inside them, so at most one block runs. Throughout, ElementTally29 +
            ' ElementTally27 is the pair the verdict texts call fire, and ElementTally24 +
            ' ElementTally21 is the pair they call water.
            If monthBranch = "寅" Then
                YiDayMonthCommentary.CommentaryText = "    寅月余寒甚烈，当此时应有丙火暖之，其虽亦喜癸水，但此时水寒，故应先以丙暖这再采用癸水。" & vbCrLf & "    丙癸二神透出，必能遂功名，乃天赋之富贵之命也。若有丙而无癸，木气虽透但不能达到中和，则仍不能显达，虽小有声名，但仍为一浊富之人。" & vbCrLf & "    癸水虽可润其根，但逢此余寒凛烈之际，若无阳和之气暖之，则阴湿甚过，而导致木气之损伤，故此时癸水不宜太多。" & vbCrLf & "    癸水多而丙火少，则身体常有病重，虽然博学但为终生贫寒之命。" & vbCrLf & "    丙多癸少，伤官生财，乃一浊富之命。" & vbCrLf & "    有丙火而无癸水，则行成伤官格，平日快活自在。乙日生者不得水之助，则力量弱。若水土均有，但欠火，无法助木，就不会有大福，乃为一下格的命式。" & vbCrLf & "    丙癸若能调侯得宜，则为一高命。见例：" & vbCrLf & "    戊子 甲寅 乙亥 己卯" & vbCrLf & "    以上之命为'归禄格'，逢财，丙藏在寅之中，故为长生。癸在子之中透干，且坐建禄，即丙得其所。命中无金，木气纯粹，乃上上之格也。" & vbCrLf
                ' Sets _flags(1) when TenGodCounts(3) and (10) are both non-zero, the fire pair is
                ' at most 3 and the water pair is at most 2. For example, fire 2 and water 2
                ' passes, but water 3 fails even with both counts present. VB's And does not
                ' short-circuit, so every operand is evaluated.
                If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙癸透出，必能功成名就，富贵之命。"
                    _flags(1) = True
                End If
                ' Runs only when the first verdict did not. It needs a water pair of 1 to 3,
                ' non-zero ElementTally25 + 28 and ElementTally26 + 30 pairs, and a zero
                ' ElementTally23 + 22 pair. It also needs fire zero, while the next check needs
                ' fire non-zero, so at most one of the two appends.
                If Not _flags(1) And Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 3 And Not (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中无金，木气纯粹，有印又有寅中丙火，富贵之命，惟火气较弱，有损档次。"
                End If
                If Not _flags(1) And Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 3 And Not (StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 And Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And Not (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中无金，木气纯粹，有水又有火，富贵之命。"
                End If
                ' Neither this check nor the next reads _flags. This one needs fire of at least 2
                ' with water exactly zero, while the next needs fire of at most 1 with water of at
                ' least 4, so the two can never both append.
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有火无水，平生自在，富而不贵。"
                End If
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 1 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中水多火少，健康状况不良，虽然博学但难得富贵。"
                End If
            End If
            If monthBranch = "卯" Then
                YiDayMonthCommentary.CommentaryText = "    乙日卯月生者为建禄，阳气渐升，故木气较为不寒，需有丙火之太阳及癸水之雨露作为其调侯用神。丙火为君，癸水为臣。" & vbCrLf & "    天干中有庚金且相合，无辰则不能化金，木得癸之润则成贵命。若成水库，即辰字假化，则为一平常之命格了。乙之树木至卯月时，又到了生长的时候了，忌庚金来克伤。若有庚之正官，且遇癸之印星时，则印可化官。庚生金水，金泄以养木，乃为贵命。" & vbCrLf & "    乙日卯月生者，不可缺丙、癸二字，地支成木局则为'曲直仁寿格'。此格之人，命中若有癸透出，则为贵命，若再加以丙火，泄其旺气，更为上上之格。" & vbCrLf & "    甲乙日出生逢亥卯未及寅卯辰东方一气全，乃'曲直仁寿格'，为贵命，能够功名显达。乙木是活木，忌金铁，若遇庚辛之金，则易伤其根。木气枯朽后而后发，此命最终仍为贫命。若为亥卯未三合木局，有丙癸则称'龙门显达'之命，能发福且能成大事。若丙戊过多，则为'火土燥烈'，水过多而无火，为'雪窗孤寒'之命。其典故为从前有一名叫孙康的人，自小爱读书，但家中贫苦无钱买灯烛，就常映雪读书，由来在此。曲直格若破局，则会成为贫命，见例：" & vbCrLf & "    癸亥 乙卯 乙未 庚辰" & vbCrLf & "    此上之命式，乙日生者，亥卯未成为木局，而年中有癸水，唯一遗憾是生时中有庚金，故为逆行大运，不能行东方之木运，若行西北运，则为一介贫民，是一寒命。常会颠沛流离。" & vbCrLf
                If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙癸透出，必能功成名就，富贵之命。"
                    _flags(1) = True
                End If
                ' TwelveStageCounts(8) and (12) must each equal exactly 1, so a count of 2 in
                ' either fails. The ElementTally23 + 22 pair must also be zero and
                ' TenGodCounts(10) non-zero.
                If Not _flags(1) And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And Not FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TwelveStageCounts(8) = 1 And FourPillarsChart.TwelveStageCounts(12) = 1 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "支成木局，无金，为'曲直仁寿格'，吉命。"
                    _flags(2) = True
                End If
                ' Needs 庚 at PillarNames(3) or PillarNames(7), an ElementTally23 + 22 pair of
                ' exactly 1, and TwelveStageCounts(5) of at least 1. The inner tests split on
                ' TwelveStageCounts(9) and (1): both zero (plus water under 3) appends the first
                ' message, and both non-zero appends the second. When exactly one is non-zero,
                ' nothing is appended.
                If Not _flags(1) And (BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(7) = "庚") And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 1 And FourPillarsChart.TwelveStageCounts(5) >= 1 Then
                    If FourPillarsChart.TwelveStageCounts(9) = 0 And FourPillarsChart.TwelveStageCounts(1) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 3 Then
                        BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙庚合金，为'化气格'，命贵。"
                    End If
                    If Not FourPillarsChart.TwelveStageCounts(9) = 0 And Not FourPillarsChart.TwelveStageCounts(1) = 0 Then
                        BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙庚合金，地支成水局，为'假化气格'，普通之命。"
                    End If
                End If
                ' Not gated by _flags. It needs a fire pair below 1 and a water pair of at least
                ' 4: fire 0 with water 4 appends, while fire 1 does not.
                If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) < 1 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "水过多而无火，为'雪窗孤寒'之命。"
                End If
            End If
            If monthBranch = "辰" Then
                YiDayMonthCommentary.CommentaryText = "    辰月火气渐增，故阳气愈进，甲木日生者乃春深阳木，故需庚金抑裁，乙木乃阴木，逢季春则不须用庚金，阳盛则应先用癸水以滋木，同时用丙火以泄旺木。丙癸相照，则为富贵双全之命。" & vbCrLf & "    乙木忌用庚金，己庚共存，为财官双美之命。见巳午则无损官星，行南方运必为富命。但乙木贪才官，不顾用神，其人贪财恋誉，富而不贵，为一为富不仁之人。" & vbCrLf & "    乙日辰月生者，有庚与其干合，见己土则不会显达，乃一小富之命也。" & vbCrLf & "    水很多，又见己土，虽有才智，但不能成功名，见戊时，则可在异乡求发展。" & vbCrLf & "    命中成水局或亥子丑成北方之水局时，若丙、戊两透，则名利双收，若丙、戊俱无，则会离乡背景。" & vbCrLf & "    有癸水，则需以辛金相助，水才能旺。戊己之土若能制住癸水，则小富小贵。" & vbCrLf & "    壬、癸多，则非贫命即短命，若戊己之土能制壬、癸，反为长寿之命，同时可以技术立命，而有反生之效。" & vbCrLf & "    庚辰出现于生月及生时，则为争合，乃一贫贱之命。生年中有火制庚，则能扬名。乙木为柔木，庚金刚盛，故逢辰库，从金可化气。金为肃杀之神，逢化时可得神权，能扬威信而得富贵。举例证之：庚午 庚辰 乙酉 丁亥" & vbCrLf & "    以上之命乙从庚而合，与辰、酉而成六合。二庚，一乙无以得化。生年午之中有火，生时中又逢丁火，能制金势，故即使" & vbCrLf & "    不能真化，亦能假化。但若生不逢时，则仅为富格之命日而己。" & vbCrLf
                ' Same first test as the 寅 and 卯 months, and it likewise sets _flags(1).
                If FourPillarsChart.TenGodCounts(3) <> 0 And FourPillarsChart.TenGodCounts(10) <> 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙癸透出，必能功成名就，富贵之命。"
                    _flags(1) = True
                End If
                ' Fallback for when the first test failed, with no ten-god requirement. It needs
                ' fire of at most 3 and water of 1 to 2. For example, fire 1, water 1 and
                ' TenGodCounts(10) = 0 land here instead of above.
                If Not _flags(1) And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) > 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙木有水滋润，有火宣泄，是不错的命。"
                End If
                ' Independent of _flags, so it can add to either verdict above. It needs
                ' TenGodCounts(6) and (7) both non-zero, an ElementTally26 + 30 pair of at most 3,
                ' and an ElementTally23 + 22 pair of at most 2.
                If Not FourPillarsChart.TenGodCounts(6) = 0 And Not FourPillarsChart.TenGodCounts(7) = 0 And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) <= 3 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) <= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "己庚透出，为财官双美之命，行南方运发财，但富而不贵。"
                End If
                ' Not (x < 4) means x ≥ 4. When the water pair reaches 4, TenGodCounts(6) and (5)
                ' are tested separately, so both messages can be appended in turn.
                If Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) < 4 Then
                    If FourPillarsChart.TenGodCounts(6) <> 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "柱中水很多，又见己土，虽有才智，但不能成功名。"
                    If FourPillarsChart.TenGodCounts(5) <> 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "柱中水很多，又见戊土，可在异乡求发展。"
                End If
                ' And binds tighter than Or in VB. This therefore reads as (TwelveStageCounts(1)
                ' and (9) both non-zero) Or ((12), (1) and (2) all non-zero). Inside, both
                ' TenGodCounts(3) and (5) non-zero appends one message, and both zero appends the
                ' other. If exactly one is non-zero, nothing is appended.
                If Not FourPillarsChart.TwelveStageCounts(1) = 0 And Not FourPillarsChart.TwelveStageCounts(9) = 0 Or Not FourPillarsChart.TwelveStageCounts(12) = 0 And Not FourPillarsChart.TwelveStageCounts(1) = 0 And Not FourPillarsChart.TwelveStageCounts(2) = 0 Then
                    If Not FourPillarsChart.TenGodCounts(3) = 0 And Not FourPillarsChart.TenGodCounts(5) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "支成水局，丙戊透出，名利双收。"
                    If FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(5) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "支成水局，行金水运会背井离乡。"
                End If
                ' Compares the full two-character texts, so both PillarGanZhi(2) and
                ' PillarGanZhi(4) must equal 庚辰.
                If FourPillarsChart.PillarGanZhi(2) = "庚辰" And FourPillarsChart.PillarGanZhi(4) = "庚辰" Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙庚争合，普通之命。"
                ' Needs 庚 at PillarNames(3) or (7), plus either element lookup returning the text
                ' 火. Or does not short-circuit, so both GetStemElement and GetBranchElement are
                ' always called.
                If (BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(7) = "庚") And (LifeStageCalculator.GetStemElement(BaziChart.PillarNames(1)) = "火" Or LifeStageCalculator.GetBranchElement(BaziChart.PillarNames(2)) = "火") Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "年上有火制金，可成小富之命。"
                End If
            End If
            If monthBranch = "巳" Then
                YiDayMonthCommentary.CommentaryText = "    从天之理法推察，夏之木性，性质尚坚，故不以休囚论。然气侯炎热之时，易枝枯根槁，故需除焦躁之枝叶，所以说需以癸水来润泽，主可除干枯之忧。火势生旺，急需癸水之调侯，有水后才能收栽培之效。" & vbCrLf & "    夏木虽盛，秀气外显而内虚，若有丙丁之食神伤官，则不怕秀气过漏。" & vbCrLf & "    丙透干且地支中再逢丙火，则木秀火明。见一癸，则名利发达，无癸水则火过旺，有木性自焚之患。" & vbCrLf & "    有一癸，现丁而无丙，则为平常之命。往异乡而无贵人相助，则欠发达之力，为一薄命。" & vbCrLf & "    癸、子、辰三字均见，虽可至异国，但职位甚轻。" & vbCrLf & "    丙现于地支，癸水现于天干，且己之财神现于月中，则须前往异国，方能功成名就。" & vbCrLf & "    生月逢夏令，炎热燥土致木性枯焦，若癸水之雨露因天干地支中出现很多，虽异于阳水，但也无浮木之忧，逢好运，则名利交发。" & vbCrLf & "    乙日巳月生者，得火土司权，若无癸水之滋润则木性枯，故先需癸水而后再要庚辛。巳之中有丙，辛之干合时则为合杀留官，生活处世上为无虑之命也。" & vbCrLf & "    命中丙、戊重，地支成火局则为'癸水干杀'之命，易害眼疾。癸水属肾，肾脏为目之根本，火土重则癸水干，故此患起。若无癸水，则不是有残疾，便是一短命之人。" & vbCrLf & "    总而言之，巳月乙日生者，必有辛癸，方成上格。庚壬次之，无余水则无他法为用。" & vbCrLf & "    乙日巳月生之例如： 壬辰 乙巳 乙巳 丙子" & vbCrLf & "    以上之命为伤官司令之格。其上习惯于、丙之火有三，火势重叠，火性太过，本性易自焚，危险万伏。年时上有壬子两水，有制火过大之功，伤官佩印，辰土逢夏月，则为燥土。唯赖水之功，方能五行调和，为一生衣禄有余之命。此种命造之人，若自操业，必定富裕，若入政界，名位于众人之上。" & vbCrLf
                ' Not has lower precedence than + and =, so Not a + b = 0 means the sum is
                ' non-zero. The water limit here is looser than in the spring months, at most 3
                ' rather than 2.
                If Not FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) = 0 And Not FourPillarsChart.TenGodCounts(9) + FourPillarsChart.TenGodCounts(10) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 3 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 3 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "水火透出，行金水运必能功成名就，富贵之命。"
                    _flags(1) = True
                End If
                ' TenGodCounts(10), TwelveStageCounts(1) and TwelveStageCounts(5) must each be
                ' exactly 1.
                If Not _flags(1) And FourPillarsChart.TenGodCounts(10) = 1 And FourPillarsChart.TwelveStageCounts(1) = 1 And FourPillarsChart.TwelveStageCounts(5) = 1 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "癸、子、辰三字均见，适合在外地发展。"
                ' Not gated by _flags, but it requires TenGodCounts(3) + (4) = 0. That already
                ' makes the first 巳 test false, so the two never append together.
                If Not FourPillarsChart.TenGodCounts(10) = 0 And FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) = 0 And BaziChart.PillarNames(3) = "己" Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "癸水现于天干，且己土财神现于月中，在外地发展，可功成名就。"
                ' Ungated. For example, ElementTally26 + 30 = 2, fire 3, water 1 and zero
                ' TwelveStageCounts(5) + (2) appends, while water 2 blocks it.
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 2 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 And (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "火炎土躁，易害眼疾或健康较差。"
            End If
            If monthBranch = "午" Then
                YiDayMonthCommentary.CommentaryText = "    午月之时，火旺土燥，稼穑皆枯。此月之中气，夏至前生者，应先用癸水，后用庚辛为辅助用神。夏至后生者，金水多，故需用丙火调侯，癸水与金相生时，水源不绝，为富贵之命。命为木命，故夏季三月生者，急需用水为调侯用神。" & vbCrLf & "    乙日生者，火性重，逢时则气势散，地支成寅午戌火局之时，则精华漏秀太过，故必须有癸水以养其根。即癸水于十二运中逢得地，由庚辛而生水，则为富贵双全之命，无癸水则为寻常之命。四柱推命学中曾谈到木忌南奔，乙木命，夏月生者根株干枯故须癸水为调侯用神。有癸水则必通根，定为富贵之命。有水而无金之扶助时，乃为无根之水，命中庚、辛皆备，则为贵显之命。" & vbCrLf & "    命中丙透，且地支呈火局时，木性枯焦，其人必有病疾。癸水，壬水俱无，其人必短命。有癸水则为贵命，逢壬水可解其宿疾及短命。" & vbCrLf & "    乙日午月生者，火土多，若无壬癸之调侯，则为和尚道士之命，是无法上达的，为普通人的'贫贱之命'，此称'无情木命'。" & vbCrLf & "    乙日午月生之例如下：甲子  庚午  乙丑  丁亥以上之命，为乙日午月生者，有木火助伤官，夏至前出生的人，子丑之中有癸水，亥子丑成北方水会，木命者无枯杭之忧，为人聪明特达，乃富贵之命。" & vbCrLf
                ' Needs water of at least 1, ElementTally23 + 22 of at least 1, and a combined
                ' total of at most 4. For example, water 2 with a pair of 2 totals 4 and passes,
                ' while water 3 with a pair of 2 totals 5 and fails.
                If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 1 And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 1 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22 <= 4 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "夏天火旺，水来调侯，金发水源，富贵之命。"
                    _flags(1) = True
                End If
                ' Not gated itself, so it can append after the previous verdict. The explicit
                ' parentheses keep the Or together: TwelveStageCounts(3) and (11) both non-zero,
                ' or (6) and (8) both non-zero.
                If Not FourPillarsChart.TenGodCounts(3) + FourPillarsChart.TenGodCounts(4) = 0 And (Not FourPillarsChart.TwelveStageCounts(3) = 0 And Not FourPillarsChart.TwelveStageCounts(11) = 0 Or Not FourPillarsChart.TwelveStageCounts(6) = 0 And Not FourPillarsChart.TwelveStageCounts(8) = 0) Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "支成火局，木性枯焦，其人健康不佳，此为'无情木命'，喜行金水运。"
                    _flags(1) = True
                End If
                ' Same element test as the last 巳 check, but skipped when either earlier 午 verdict
                ' set _flags(1).
                If Not _flags(1) And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 2 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) >= 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 And (FourPillarsChart.TwelveStageCounts(5) + FourPillarsChart.TwelveStageCounts(2)) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "火炎土躁，木性枯焦，其人健康不佳，此为'无情木命'，喜行金水运。"
            End If
            If monthBranch = "未" Then
                YiDayMonthCommentary.CommentaryText = "    凡乙日午月生或乙日未月生者，其气势衰退，故易枯焦，需用癸水来助之。若有戊土则不好，有土克水，便为下格之命，戊己杂立，需有甲木制伏土性，去浊留情，乃为俊秀之命。能够有所发达。若无甲木之助，则为愚命。" & vbCrLf & "    命中丙、癸，而有丁火，为常人之命。若有壬且与丁相干合，衣食无虑，丙本与丁壬不是相同的，丙火为太阳之火，为天然和之气。丁火则为世间灯烛之火，故有丁则无丙，为平常之命。癸水为天然之雨露，壬水为灌溉之水，因有滋润之效，但一为自然之余泽，一为人为之效果，两者截然不同。故一为富贵之命，一为衣食无虑，两命亦不尽相同。故人命需受天理之支配，是不容怀疑的。" & vbCrLf & "    夏月之木命，专用癸水，命中金水多时，需采用丙火，若地支成亥卯未木局时，需有丙癸，才有成为大富在贵之命。若无丙癸，则为普通之人，行北方运时，必定发达。" & vbCrLf & "    命中有丙、癸又有辛、戊显现，且共干合，会舍家业而致奔流他国。" & vbCrLf & "    无丙无癸，则称'乱臣无主'，一生劳苦无禄，有辛之偏官，则为僧道之命。" & vbCrLf & "    无丙癸而有甲木者，一生福薄，若有庚以制甲，则虽事业有成，但仍是一品行不良之人，招秽失德，为人不诚实，且好迷恋酒色，此推命之法，男女皆同。" & vbCrLf & "    命中土性多，无比肩，劫财，印星者，称'弃命从财格'，为人品德高，得贤内助之力方能成事，此人富大贵小，需得贵人之助，方能成就功名 。" & vbCrLf & "    有戊土，但无比肩，劫财时，为财多身弱之命，是富屋贫人之命格。" & vbCrLf
                ' The fire limit here is tighter, at most 2, and water is allowed up to 3.
                If Not FourPillarsChart.TenGodCounts(3) = 0 And Not FourPillarsChart.TenGodCounts(10) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <= 2 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 3 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙癸透出，必能功成名就，富贵之命。"
                    _flags(1) = True
                End If
                ' Requires _flags(1) to be set already, so it can only follow the first verdict.
                ' It reads ElementTally27 and ElementTally21 singly rather than as pairs.
                If _flags(1) And Not StemBranchRules.ElementTally27 = 0 And Not StemBranchRules.ElementTally21 = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 3 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "柱中有丙癸，富贵之命。"
                    _flags(2) = True
                End If
                ' Reached only when neither earlier flag is set. It sets _flags(3), which the
                ' final fallback reads.
                If Not _flags(1) And Not _flags(2) And Not FourPillarsChart.TenGodCounts(4) = 0 And Not FourPillarsChart.TenGodCounts(9) = 0 And FourPillarsChart.TenGodCounts(10) = 0 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丁壬相合，衣食无虑之命，因丁壬之力不及丙癸，癸水为天然之雨露，壬水为灌溉之水，有滋润之效。但一为自然之余泽，一为人为之效果，两者截然不同。"
                    _flags(3) = True
                End If
                If Not _flags(1) And Not _flags(2) And Not _flags(3) And StemBranchRules.ElementTally27 = 0 And StemBranchRules.ElementTally21 = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "柱中无丙无癸，则称'乱臣无主'，一生劳苦无禄。"
                ' Ungated. It needs ElementTally26 + 30 of at least 4 while tallies 29, 27, 24,
                ' 21, 25 and 28 sum to exactly zero.
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally25 + StemBranchRules.ElementTally28) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中土多，无比肩、劫财、印星，称'弃命从财格'，为人品德高，得贤内助之力方能成事，其人富大贵小，需得贵人之助，方能成就功名。"
            End If
            If monthBranch = "申" Then
                YiDayMonthCommentary.CommentaryText = "    秋月之木性值调零之时，申月水气未生，余炎甚烈，虽有火能制杀，但木性忌干燥，故需有癸水来化杀，且需有木来养其根，水土两物，为木命生存之根本，无水土时，树木便不能生长。在天理上来说，天气凉时，需要用火，这是一个基本原则，但火运多也不好。" & vbCrLf & "    乙、申在十二运中，精气快要断绝了，故需有己土缓和其刚锐之气，且需有水来培养树木之根，丙火显于天干，为大富大贵之命，不忌己土，若有癸水透出则更好。" & vbCrLf & "    有癸而无丙时，属官印相生之格，只能作与文书有关之公务员。有癸水而无己土时，不为上格，但亦为俊秀之命，可期命运显达。" & vbCrLf & "    命中无丙己，且庚癸多时，不可能有大发展，且身体健康情况不好，无官星相助，则不会产生官、财、印三神。" & vbCrLf & "    庚辰时出生的人，乙木与庚干合而生金，申月生者有乙、庚，则成'从化真格'。命学原理中，能化真者为高名富贵之命。此称'壮年桑蓬'。即以桑为弓，以蓬为箭，射天地四方，其人必可活跃于社会之中而成就功名。若为化气格时，就以土为其化神。如遇丙、丁、巳、午而克金者，则为破硌，有刑冲之害。例：戊午  庚申  乙丑  戊寅" & vbCrLf & "    以上之命，乙日生者，庚在申月之中可化为金，年时上成寅午之火会，与金之旺神作对，故其为假化而非真化。金之化神可以用土为用神，丑之藏干中有癸可去忌神，能职知事，但妻贤子不孝。" & vbCrLf & "    乙命逢秋月，金气得司令，地支中金多，则为埋根杀敌，根会枯竭。即身体很弱，到老时，为一贫苦之命，若有癸水透出，且与我身之日干相生，使金透出则反为好命。" & vbCrLf
                ' Ungated and sets no flag. TenGodCounts(3), ElementTally26 + 30 and the water
                ' pair must all be non-zero.
                If Not FourPillarsChart.TenGodCounts(3) = 0 And Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 And Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "申月乙木有水土来培养其根，丙火显于天干，大富大贵之命。"
                If Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "有水无火，属官印相生之格，可作与文书有关之公务员。"
                    _flags(1) = True
                End If
                ' Sets _flags(2). Fire and ElementTally26 + 30 must be zero, and any non-zero
                ' water would already have set _flags(1) above. In practice, therefore, water is 0
                ' and ElementTally23 + 22 must reach 4.
                If Not _flags(1) And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 And Not (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27 + StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21 + StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中无火土，金水多，较难有大发展，且身体健康情况不好。"
                    _flags(2) = True
                End If
                ' TenGodCounts(7) must be exactly 1. The inner pair splits on whether fire is
                ' zero, so exactly one message appends.
                If FourPillarsChart.TenGodCounts(7) = 1 And (BaziChart.PillarNames(3) = "庚" Or BaziChart.PillarNames(7) = "庚") Then
                    If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙庚化金，为'从化真格'，为富贵之命，其人必可活跃于社会之中而成就功名。"
                    If (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) <> 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙庚合金，柱中有火，为'假化气格'，虽不能大富大贵，但也为贵命，可获得一定名声。"
                End If
                ' Suppressed only by _flags(2). For example, water 1, fire 0 and an ElementTally23
                ' + 22 pair of 4 first set _flags(1), which skips the previous verdict, so this
                ' one appends instead.
                If Not _flags(2) And (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中金多，克身太过，健康不良，平常之命，行水运吉利。"
            End If
            If monthBranch = "酉" Then

                YiDayMonthCommentary.CommentaryText = "    仲秋之月，乙木日生者，为秋气肃杀之时，故其枝叶根干即将凋落，辛金之偏官，七杀很旺，故使乙木衰绝。乙木为阴木，不畏克伤，若日干通根则更好。即寅、亥、卯、未现，通根则妙。此月生者，不能缺少丙火及癸水，秋分前生者，应以癸水为先，而秋分后出生的人，则应先有丙火。丙、癸二者俱全时，为功名显达之人。" & vbCrLf & "    地支成巳酉丑之金局时，活木忌埋根。若丁火于地支中出现，食神可以制杀，若无可制之物，且缺水火时，一生难以得福。逢癸水，则称'有子得母'，一生衣禄不愁。" & vbCrLf & "    秋分后出生的人，有丙火而无癸水，则为小富之命。有癸水而无丙火，其名利共虚，四柱之中丙、癸具无时，不是贫贱就是短命。" & vbCrLf & "    年月中有癸水，且生时之中有丙，称'木火文星'，属上上之格。秋分后出生者，称'寒木向阳'，命尚称良好，事业可以发达，运气亦佳。" & vbCrLf & "    上半月出生的人，无癸水时，可以壬水来代替。即虽无雨露之润泽，亦需人力来灌溉，否则会成为朽木，而变为贫命。" & vbCrLf & "    乙木日，酉月生者逢休囚，若无印绶，比劫之助，又逢申酉之金旺运，则不是穷命，就是短命。" & vbCrLf & "    有癸水，但无丙丁之火，终生不能大发，逢西南火运时，可得功名。" & vbCrLf
                ' The first three 酉 checks split on the two pairs: both non-zero, water only, or
                ' fire only. When both pairs are zero, none of them appends.
                If Not (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 And Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙木得水滋润，有火制金，富贵双全之命。"
                If Not (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有水无火，贵而不富。"
                If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And Not (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有火无水，小富之命。"
                ' Independent of the three checks above, so it can follow any of them.
                If (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) >= 4 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) <= 1 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中金多，克身太过，健康不良，平常之命，行水运或火运尚可。"
            End If
            If monthBranch = "戌" Then
                YiDayMonthCommentary.CommentaryText = "    戌月为晚秋，天道较寒，木气更枯竭，枝叶凋落，其时阴气愈加重。此时草木气脉均达根部。故木性自然枯槁，需有水来加以培养。此命式应先取癸水，再以丙丁之火作为辅佐，若地支成生旺，则为上格之命。" & vbCrLf & "    命式中为燥土，木气干枯，最要紧是要有癸水。若逢辛金之水源，则功名显达。天道寒凉时，忌过多之金水。有癸而无辛金，为普通之命，有辛金而无癸水，为贫命下格。" & vbCrLf & "    癸、辛为用神，无此二神时，可以庚、壬代替，有庚、壬则可能有小运到来。" & vbCrLf & "    四柱之中有戊己之财，构成'从财格'，若逢比肩，劫财，印绶中之任一种，则成为破格，其人财多身弱，为富屋之贫命。" & vbCrLf & "    戊月、乙日，燥土司令，以癸水为最需要，其虽喜丁火，仍应以癸水为先。甲申时生者，称'藤罗系甲'，乔木赖之，乃为好命。可以助乙木，申中有金水而成官印相生，本月生之命式举一例如下：甲寅 甲戌 乙酉 丙子" & vbCrLf & "    以上之命，有甲木，故为'藤罗系甲格'，天干中有丙，子之中有癸水坐建禄，即癸水得禄，酉之中辛可生金水，辛、癸两干均具备时，则可得遂富贵功名。" & vbCrLf
                ' Uses ElementTally21 and ElementTally22 singly, not the usual pairs, together
                ' with a non-zero fire pair.
                If Not StemBranchRules.ElementTally21 = 0 And Not StemBranchRules.ElementTally22 = 0 And Not (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "乙木得水滋润，杀印相生，富贵双全之命。"
                If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) = 0 And Not (StemBranchRules.ElementTally23 + StemBranchRules.ElementTally22) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有金无水，普通之命。"
                ' Needs the water pair and the ElementTally22 + 23 pair each at least 2, with fire
                ' zero. The same test recurs in the 亥 month.
                If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 2 And (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23) >= 2 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中金水过多而无火，命局太寒，很难富贵，行火运吉利。"
                If Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) < 4 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中财多身弱，为富屋贫人。"
            End If
            If monthBranch = "亥" Then
                YiDayMonthCommentary.CommentaryText = "    冬月之木，正值凋枯之时，枝叶尽落，气脉收入根部，无发展之力，惟有保存其原有之精华，来春才能发动其姿态。乙木的气势当壬水司令，木性之外观虽凋落残败，但内部之气势仍在活动之中。甲木木气逢亥时，在十二运中为长生，乙木乃花瓣之木，品质虽好，但形象不完整，其性喜阳和，故称'寒木向阳'。根据这道理，需有丙火作为其调侯用神。壬水过旺，使木漂浮时，应以戊土作为其用神，逢丙戊，则为发达开运之道。" & vbCrLf & "    有丙而无戊，大发不可得，但为小贵之命。地支中丙火行火运，则可功名显达。" & vbCrLf & "    乙木为花草之木，到冬天就会枯萎，逢水过多时，就有漂流之患，若无丙或巳来救之，则有离乡背景，流离颠沛之苦。" & vbCrLf & "    壬水过多时，为漂荡流浪之命，需以戊土制之，则此忧可解。若戊土之制神过重，就以甲来制戊，则家运可昌隆，人虽善良，亦不免有祸乱，即易与人发生诉讼争端，故应慎防。" & vbCrLf & "    地支成亥卯未之木局，构成'曲直仁寿格'。若失其时，则与春木相同。再逢癸水时，命运更差，命中有丙、戊，为富贵之命。见丁、己亦为贵命。" & vbCrLf & "    命中无丙、无戊时，不能成大器。凡亥月、乙日生者，一定要有丙火之助方可。例：己亥 己亥 乙巳 丁亥" & vbCrLf & "    以上之命，巳中有丙戊坐巳禄，若丙戊不能透干，而深藏在内，则仅有小发展而己，命中有三亥，且均冲巳，会损伤其调侯用神，意即命式虽好，但有败局，且失败后无人可救。" & vbCrLf
                ' The nested check adds a second sentence only when TwelveStageCounts(6) is
                ' non-zero.
                If Not StemBranchRules.ElementTally26 = 0 And Not StemBranchRules.ElementTally27 = 0 And (Not FourPillarsChart.TenGodCounts(3) = 0 Or Not FourPillarsChart.TenGodCounts(5) = 0) Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有丙戊，富贵双全之命。"
                    If Not FourPillarsChart.TwelveStageCounts(6) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "地支有巳火，受亥之冲克，行木火运吉利。"
                End If
                ' Cannot coincide with the block above, which requires ElementTally26 to be
                ' non-zero.
                If StemBranchRules.ElementTally26 = 0 And Not StemBranchRules.ElementTally27 = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel & "命中有丙无戊，小贵之命。"
                If (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 2 And (StemBranchRules.ElementTally22 + StemBranchRules.ElementTally23) >= 2 And (StemBranchRules.ElementTally29 + StemBranchRules.ElementTally27) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中金水过多而无火，命局太寒，很难富贵，行火运吉利。"
                ' With ElementTally26 zero, this reduces to ElementTally30 ≥ 4. For example, 26 =
                ' 0 and 30 = 4 appends here, and the next check, which needs only the pair to
                ' reach 4, appends as well.
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 4 And StemBranchRules.ElementTally26 = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中水多，无戊土制之，此命会他乡谋生，行火土运吉利。"
                If Not (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) < 4 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中财多身弱，为富屋贫人，喜行比劫运。"
            End If
            If monthBranch = "子" Then
                YiDayMonthCommentary.CommentaryText = "    仲冬之气侯，严寒凛烈，乙木枝叶尽衰残，无阳和之气则无生意。在此寒冬之时，忌壬癸之水，此月生者，丙火为其调侯用神，不论丙火是透干或是藏支，均可显达。丙火得地，再显于天干，乃富贵之命，有壬、癸之水，则会破丙火，应以戊己之土救之，此称'寒木向阳'，为一佳命。" & vbCrLf & "    有戊、无丙为一穷命，行至南方火运时，则衣禄丰厚。" & vbCrLf & "    无丙而有丁火时，丁火乃灯烛之火，不能解其寒冻，故不能发达，命中有丁火见甲木，妻贤子不孝，无甲且无丁火之助时，为一好妒之人，到老为孤鳏之命。" & vbCrLf & "    中气，冬至后生者，为'一阳复来格'，地支中成亥卯未三合木局，且丁火透干，衣禄共丰。" & vbCrLf & "    冬月逢水旺，见己土，显丙火时，为大富大命，有水局，而无土之制，为一短命之人。" & vbCrLf & "    戊、丙两透，而无刑破，可以成事，丙火能助木性，其次需有水来巩固其根，无伤害时，为'小阳叶蕊'，名利通达。可为'伤官生财'之格及呈'木火文明'之象。行火运，食神伤官运时，能发达开运。" & vbCrLf & "    命中有丙、丁之火，且午、未通根，若逢甲字，为小富之命。" & vbCrLf & "    有丁火，乙木得丁火之助，故力量充足，可以成事，阴木生阴火，其性偏阴，虽为木火聪明，但为一奸诈之人。甲之阳木则无此患，可致发达。" & vbCrLf & "    乙日冬至后生者，木局之中有丙字透干，为富贵之命，无丙火而以丁火代替，其人衣食不愁，但忌癸水来破丁火。" & vbCrLf & "    乙木日、子月生者，需有丙火，意即严冬寒冰之时，需有丙火之太阳来温暖大地，始能寒谷回春，故能物达，无丙火调侯用神，则寒木冻结，一生清贫之命。" & vbCrLf
                ' The nested pair splits on TwelveStageCounts(6) and (7): both zero gives the
                ' weaker message, and either non-zero gives the stronger one. So exactly one
                ' appends whenever TenGodCounts(3) is non-zero.
                If FourPillarsChart.TenGodCounts(3) <> 0 Then
                    If FourPillarsChart.TwelveStageCounts(6) = 0 And FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙火透出，富贵之命，但地支没有强根，于档次有所影响。"
                    If Not FourPillarsChart.TwelveStageCounts(6) = 0 Or Not FourPillarsChart.TwelveStageCounts(7) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙火透出，富贵双全之命。"
                End If
                ' Sets _flags(1). A chart with ElementTally26 non-zero, 27 zero and 29 = 1 takes
                ' this message, and the 丁 message below is then suppressed.
                If Not StemBranchRules.ElementTally26 = 0 And (StemBranchRules.ElementTally27 = 0 And StemBranchRules.ElementTally29 <= 1) Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中有戊无丙，小贵之命，行火运发达。"
                    _flags(1) = True
                End If
                If Not _flags(1) And Not StemBranchRules.ElementTally28 = 0 And Not StemBranchRules.ElementTally29 = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中无丙而有丁火，丁火乃灯烛之火，不能解其寒冻，故不能发达，命中有丁火见甲木，命运尚可。"
                ' TwelveStageCounts(4), (12) and (8) must each equal exactly 1.
                If FourPillarsChart.TwelveStageCounts(4) = 1 And FourPillarsChart.TwelveStageCounts(12) = 1 And FourPillarsChart.TwelveStageCounts(8) = 1 And Not FourPillarsChart.TenGodCounts(4) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "地支中成亥卯未三合木局，且丁火透干，衣禄共丰。"
                If (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) = 0 And (StemBranchRules.ElementTally24 + StemBranchRules.ElementTally21) >= 4 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中水旺无土，平常之命。"
            End If
            If monthBranch = "丑" Then

                YiDayMonthCommentary.CommentaryText = "    乙木生者，丑月逢严寒，木性之生气尽收于根，故需有丙火来温暖其根，且需有土培养其根，有丙火则根源温和，不惧寒气来袭，得解冰冻之患，有丙透出，且不被癸克，则称为'一枝朝阳'，为显贵之命。若无丙，则为一介清贫之命。" & vbCrLf & "    乙日丑月当财格，命中全是戊己财星，而无比肩劫财者，是为'从财格'。丑月己土旺，木气寒冷，故身体很弱，为'弃命从财格'，又称'千顷连陌'之命。为富者，财产田地，阡陌相通。若有比肩劫财，则会被夺财，而为一贫苦之人，无立锥之地。无论如何，乙日丑月生者，命中均需丙火，若无丙火，则土寒而木无生意，难成富贵。" & vbCrLf & "    命式中戊财很多，需以甲来劫财，即乙木逢甲，而成'藤萝系甲'之命。有丙火乃成巨富。" & vbCrLf & "    丑月生者，均需丙火，例：庚子  己丑  乙巳  庚辰" & vbCrLf & "    以上之命，有庚金正官于年时之上，生月有己丑之财星可生官，生官过分则成杀，杀过重则身轻，非贫命即夭折之命。巳之中有丙戊深藏，则力量会稍轻。" & vbCrLf
                ' Reads FourPillarsChart.ElementTotals(0) + (2) rather than the StemBranchRules
                ' tallies, and their sum must be at most 1.
                If Not FourPillarsChart.TenGodCounts(3) = 0 And FourPillarsChart.TenGodCounts(10) = 0 And (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) <= 1 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "丙火透出，富贵之命。"
                    _flags(1) = True
                End If
                ' Also sets _flags(1) and is not gated, so both of the first two 丑 messages can
                ' appear together.
                If Not FourPillarsChart.TenGodCounts(3) = 0 And Not FourPillarsChart.TenGodCounts(1) = 0 And (StemBranchRules.ElementTally26 + StemBranchRules.ElementTally30) >= 2 Then
                    BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "甲丙透，'藤萝系甲'，财旺，大富之命。"
                    _flags(1) = True
                End If
                ' TenGodCounts(3) = 0 already means neither check above appended. This check needs
                ' ElementTally27 non-zero within the same ElementTotals limit.
                If Not _flags(1) And FourPillarsChart.TenGodCounts(3) = 0 And Not (StemBranchRules.ElementTally27 = 0) And (FourPillarsChart.ElementTotals(0) + FourPillarsChart.ElementTotals(2)) <= 1 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中有丙火，富贵之命。"
                ' This check and the next split on ElementTally27 being zero: 29 non-zero gives
                ' the 丁 message, and 27 and 29 both zero gives the no-fire message. Neither can
                ' coincide with the previous check, which needs 27 non-zero.
                If StemBranchRules.ElementTally27 = 0 And Not StemBranchRules.ElementTally29 = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "命中无丙而有丁火，其力不及丙火，小富之命。"
                If (StemBranchRules.ElementTally27 + StemBranchRules.ElementTally29) = 0 Then BaZiPatternDeterminer.DayLabel = BaZiPatternDeterminer.DayLabel + "柱中无火，难得富贵，行火运吉利。"
            End If
        End If
    End Sub

End Module
