' Builds an 80-entry, year-by-year fortune report from the chart held in BaziChart and leaves it
' in module-level arrays. A first pass fills local per-entry arrays with three things: the
' luck-pillar character in force for each entry, a year stem and branch that each step forward one
' place per entry, and two ten-god relations read against PillarNames(5). A second pass over
' entries 0 to 79 sets element flags and writes a numbered year line to PrimaryValues. It also
' adds luck-period headings to SecondaryValues and picks a verse for TertiaryValues and Captions
' from the pair of relations. The BaziChart fields, AlmanacNotes.BaseYear, ColumnHeaders and the
' FourPillarsChart element flags are read as they stand, so they need to be filled before the
' call.
Partial Module FortuneReportBuilder
''' <summary>
''' Runs the two passes in order. The second pass reads date2 one entry ahead, so the first pass has
''' to fill entries past 79 before any verdict is chosen.
''' </summary>
Public Sub BuildFortuneReport()
' Each local array has slots 0 to 100. date1 holds the luck character per entry, date21 and date22
' hold the year stem and branch, and date2 and date3 hold the relations of date1 and date21 to
' PillarNames(5).
Dim date1(100) As String
Dim date2(100) As String
Dim date21(100) As String
Dim date22(100) As String
Dim date3(100) As String
Dim loop1 As Short
' Index of the last entry before the first luck pillar applies. Entries 0 to A3 use PillarNames(3)
' instead.
Dim A3 As Short
' And binds tighter than Or, so this reads "earlier month, or same month and earlier day". When
' the luck-change month and day fall before the base month and day, A3 is one more than YearsToLuckStart.
If BaziChart.LuckChangeMonth < BaziChart.LunarBirthMonth Or BaziChart.LuckChangeMonth = BaziChart.LunarBirthMonth And BaziChart.LuckChangeDay < BaziChart.LunarBirthDay Then
A3 = BaziChart.YearsToLuckStart + 1
Else
A3 = BaziChart.YearsToLuckStart
End If
' SecondaryValues and TertiaryValues are later built with &, so they are emptied first. Without
' this, a second call would append to the previous report. Slots 80 to 100 of PrimaryValues and
' SecondaryValues stay empty after the run.
For loop1 = 0 To 100
PrimaryValues(loop1) = ""
SecondaryValues(loop1) = ""
Next
' Clears TertiaryValues(0) to TertiaryValues(99). Verdicts are only written to entries 12 through
' 79.
For loop1 = 1 To 100
TertiaryValues(loop1 - 1) = ""
Next
loop1 = 0
' Fills entries 0 to 79 + A3. When A3 is at least 1, that reaches past the 80 reported entries,
' because the verdict for entry 79 reads date2(80). The arrays stop at 100, so this holds for A3
' up to 21.
Do Until loop1 = 80 + A3
' Entries 0 to A3 inclusive take the whole PillarNames(3) value, not one character, so date2 for
' those entries relates PillarNames(5) to that full value.
If loop1 <= A3 Then
date1(loop1) = BaziChart.PillarNames(3)
End If
' Each later band covers ten entries and takes the first character of one luck pillar. With A3 =
' 4, entries 5 to 14 use LuckPillars(0) and entries 15 to 24 use LuckPillars(1).
If loop1 > A3 And loop1 <= A3 + 10 Then
date1(loop1) = Mid(BaziChart.LuckPillars(0), 1, 1)
End If
If loop1 > A3 + 10 And loop1 <= A3 + 20 Then
date1(loop1) = Mid(BaziChart.LuckPillars(1), 1, 1)
End If
If loop1 > A3 + 20 And loop1 <= A3 + 30 Then
date1(loop1) = Mid(BaziChart.LuckPillars(2), 1, 1)
End If
If loop1 > A3 + 30 And loop1 <= A3 + 40 Then
date1(loop1) = Mid(BaziChart.LuckPillars(3), 1, 1)
End If
If loop1 > A3 + 40 And loop1 <= A3 + 50 Then
date1(loop1) = Mid(BaziChart.LuckPillars(4), 1, 1)
End If
If loop1 > A3 + 50 And loop1 <= A3 + 60 Then
date1(loop1) = Mid(BaziChart.LuckPillars(5), 1, 1)
End If
If loop1 > A3 + 60 And loop1 <= A3 + 70 Then
date1(loop1) = Mid(BaziChart.LuckPillars(6), 1, 1)
End If
' The loop stops at 79 + A3, so this last band covers only nine entries, A3 + 71 to A3 + 79.
' LuckPillars(0) to LuckPillars(7) are the only pillars read here.
If loop1 > A3 + 70 And loop1 <= A3 + 80 Then
date1(loop1) = Mid(BaziChart.LuckPillars(7), 1, 1)
End If
Dim int_Value As Short
Dim int_Stem As Short
' For a non-negative start index, this steps the stem by one per entry and wraps it into 1 to 10.
' Mod is applied only above 10, and a result of 0 becomes 10. A start of 7 with loop1 = 5 gives 12
' Mod 10 = 2. A start of 10 with loop1 = 10 gives 20 Mod 10 = 0, which turns into 10.
int_Stem = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + loop1
If int_Stem > 10 Then int_Stem = int_Stem Mod 10
If int_Stem = 0 Then int_Stem = 10
' The branch index wraps into 1 to 12 the same way. A start of 11 with loop1 = 3 gives 14 Mod 12 =
' 2. A start of 12 with loop1 = 12 gives 0, stored as 12. Stem and branch advance together, so
' entry n sits n places past the pillars named by PillarNames(1) and PillarNames(2).
int_Value = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + loop1
If int_Value > 12 Then int_Value = int_Value Mod 12
If int_Value = 0 Then int_Value = 12
' With non-negative starts, HeavenlyStems is read at 1 to 10 and EarthlyBranches at 1 to 12, never
' at 0.
date21(loop1) = BaziChart.HeavenlyStems(int_Stem)
date22(loop1) = BaziChart.EarthlyBranches(int_Value)
' date2 follows the luck character in date1, and date3 follows the year stem in date21. The pair
' of them later picks the verdict verse.
date2(loop1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), date1(loop1))
date3(loop1) = BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), date21(loop1))
' Do Until tests for equality, and loop1 rises by exactly one from 0, so the loop ends on reaching
' 80 + A3.
loop1 += 1
Loop
' Only entries 0 to 79 reach the report, even though the first pass filled entries up to 79 + A3.
For loop1 = 0 To 79
' Both flags are only ever set to True below, so they are reset per entry to drop any value left
' from an earlier call.
ActiveFlags(loop1) = False
LockedFlags(loop1) = False
' And binds tighter than Or, so each term pairs one element with its own flag: 金 with SpareFlag23,
' 木 with SpareFlag24, 水 with SpareFlag25, 火 with SpareFlag26 and 土 with SpareFlag27. ActiveFlags
' is set when the year stem's element has its flag on.
If LifeStageCalculator.GetStemElement(date21(loop1)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetStemElement(date21(loop1)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetStemElement(date21(loop1)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetStemElement(date21(loop1)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetStemElement(date21(loop1)) = "土" And FourPillarsChart.SpareFlag27 Then
ActiveFlags(loop1) = True
End If
' Applies the same element-and-flag test to the year branch through GetBranchElement, and the
' result feeds LockedFlags.
If LifeStageCalculator.GetBranchElement(date22(loop1)) = "金" And FourPillarsChart.SpareFlag23 Or LifeStageCalculator.GetBranchElement(date22(loop1)) = "木" And FourPillarsChart.SpareFlag24 Or LifeStageCalculator.GetBranchElement(date22(loop1)) = "水" And FourPillarsChart.SpareFlag25 Or LifeStageCalculator.GetBranchElement(date22(loop1)) = "火" And FourPillarsChart.SpareFlag26 Or LifeStageCalculator.GetBranchElement(date22(loop1)) = "土" And FourPillarsChart.SpareFlag27 Then
LockedFlags(loop1) = True
End If
' Arithmetic binds tighter than &, so loop1 + 1 and BaseYear + loop1 are summed before joining.
' Entry 4 gives the number 5, the year BaseYear + 4, and that entry's stem and branch in brackets.
PrimaryValues(loop1) = loop1 + 1 & "、" & AlmanacNotes.BaseYear + loop1 & "(" & date21(loop1) & date22(loop1) & ")：" & vbCrLf
' A luck-period heading goes on the entry whose position within its decade equals
' BaziChart.FirstLuckAge. With FirstLuckAge = 3 and loop1 = 23, the heading uses LuckPillars(2) and the span
' 23-33. Values 0 to 9 are handled here. The value 10 never matches Mod 10 and is handled by the
' next block. Any other value produces no headings.
If loop1 Mod 10 = BaziChart.FirstLuckAge Then
' Int(loop1 / 10) is the decade index, 0 to 7 for entries 0 to 79, and the same index picks
' ColumnHeaders. The span runs ten years, starting at 10 times that index plus FirstLuckAge.
SecondaryValues(loop1) = SecondaryValues(loop1) & BaziChart.LuckPillars(Int(loop1 / 10)) & "运(" & 10 * Int(loop1 / 10) + BaziChart.FirstLuckAge & "-" & 10 * Int(loop1 / 10) + 10 + BaziChart.FirstLuckAge & ")：" & ColumnHeaders(Int(loop1 / 10)) & vbCrLf
' TertiaryLabel and QuaternaryLabel are read right after these two calls for the same pillar, so
' the calls must stay ahead of the append that follows.
DescribeLuckStem(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(loop1 / 10)), 1, 1))
DescribeLuckBranch(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(loop1 / 10)), 2, 1))
' Each description line is indented by two full-width spaces, and a blank line closes the heading.
SecondaryValues(loop1) = SecondaryValues(loop1) & "　　" & TertiaryLabel & vbCrLf & "　　" & QuaternaryLabel & vbCrLf & vbCrLf
End If
' With FirstLuckAge = 10, the heading for luck period k lands on entry 10(k + 1) and names the decade
' just ended, so loop1 = 30 gives LuckPillars(2) and the span 30-40. Entry 0 is excluded because
' it would need LuckPillars(-1). Within 80 entries, only LuckPillars(0) to LuckPillars(6) get
' headings this way.
If loop1 Mod 10 = 0 And BaziChart.FirstLuckAge = 10 And loop1 > 0 Then
' loop1 is a multiple of 10 here, so Int(loop1 / 10 - 1) and Int(loop1 / 10) - 1 give the same
' index, 0 to 6 for entries 10 to 70.
SecondaryValues(loop1) = SecondaryValues(loop1) & BaziChart.LuckPillars(Int(loop1 / 10 - 1)) & "运(" & 10 * Int(loop1 / 10 - 1) + BaziChart.FirstLuckAge & "-" & 10 * Int(loop1 / 10 - 1) + 10 + BaziChart.FirstLuckAge & ")：" & ColumnHeaders(Int(loop1 / 10 - 1)) & vbCrLf
DescribeLuckStem(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(loop1 / 10) - 1), 1, 1))
DescribeLuckBranch(BaziChart.PillarNames(5), Mid(BaziChart.LuckPillars(Int(loop1 / 10) - 1), 2, 1))
SecondaryValues(loop1) = SecondaryValues(loop1) & "　　" & TertiaryLabel & vbCrLf & "　　" & QuaternaryLabel & vbCrLf & vbCrLf
End If
' The verdict pairs the luck relation of the next entry, date2(loop1 + 1), with the year-stem
' relation of this entry, date3(loop1). Entries 0 to 11 never get one. The hundred blocks test
' distinct pairs of the ten labels, so at most one fires per entry. Because TertiaryValues was
' emptied, a match leaves two full-width spaces and one verse. For entry 79 with A3 = 0, date2(80)
' was never filled and stays Nothing, which compares as an empty string, so no verdict is given.
If date2(loop1 + 1) = "比" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'人逢喜事精神爽，月到中天分外明'，此年光明幸运，求谋有成，有贵人提携，名利双收。"
' Captions is written only when a verse matched. Otherwise this method leaves Captions(loop1) as
' it was.
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'霜花铺地露处冷，月夜孤舟雁声凄'，此年凡事多注意身体，不可贪占，勿为他人担保。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'雷惊天地声千里，彩霞春色山万重'，此年运气偏好，凡谋有遂，有贵人提拔，但要三思而后行。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'浮云遮日光惨淡，狂风夜雨折花枝'，此年口舌多端，破财被骗，亲友反目，身体欠安。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'雪映梅花添春色，鸟知时来报佳音'，此年求财有利，求谋易成，时来运转，财利双收。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'作福途中遇风雨，待放花木枝叶枯'，此年要以守为安，事多烦扰，运途艰难，易患病灾，同性交往防止嫉妒，异性交往防止误会和麻烦！"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'贫至年关难称福，油源不足灯亦暗'，此年有诸多烦恼，家事不和，劳而无功，破财伤利，情缘易变。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'财进自然星月朗，春回依旧百花香'，此年只要勤俭努力，鸿运必开，而且当有贵人提拔。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'千里风云凋玉树，三分雨露萎荆花'，此年办事多阻，图谋难成，凡事不遂。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "比" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'路逢蜀道多艰险，水如黄河自浑浊'，此年多忧愁烦闷，周转不灵，行事反复，易遇不幸。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 劫 group, as in each group of ten, date3(loop1) is tried against 印, 枭, 官, 杀, 才, 财, 伤, 食, 比
' and 劫. The order of the tests has no effect because the pairs never overlap.
If date2(loop1 + 1) = "劫" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'好比白光出天外，恰似红日正东升'，此年凡事莫急，宽以待人，合作欠利，好事多磨，可望成功。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'分明是喜非为喜，恍惚闻香不是香'，此年要诸多谨慎，凡事三思，交朋结友和经营贸易，务必小心，以防受挫和不愉快的事情发生。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'莫谓碧桃花后笑，须知绿柳带愁恨'，此年要委屈求全，防止损财破财，要尊崇仁义，防过劳致病，知足常乐！"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'顺风轻舟满扬帆，不料江头有险滩'，此年要警惕诈骗或者欺诈、防止圈套、受骗、陷害，合作宜谨慎小心，宜守不宜攻。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'乌江水亦鸣孤愤，蜀道山多诉不平'，此年要提防小人，处处留意，有疾厄孝服临身，恐怕有人兴灾乐祸！"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'云来樵子速归路，水大鱼翁失钓钩'，此年见好即收，不然事业受挫，防止异性交往上的纠缠和误会麻烦，先凶后吉。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'分明月在梅枝上，寻得梅花月影无'，此年吉凶参半，凡事宜忍，不可冲动，言必有信，艰苦耐劳。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'花开夜朗风光好，人乐家安喜气迎'，此年幸运到来，万事顺遂，财官现动，但要品行端正，诸多谨慎。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'东风得意抚杨柳，西边无情折海棠'，此年喜忧参半，外交不和，易被人连累，破财伤偶，琐事多端，疾病缠绵。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "劫" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'流水纵横寻旧道，夕阳恋世还沉山'，此年家事纷纭，事业变动，口角生频，疾病缠身。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 食 group, take entry 20 with date2(21) = 食 and date3(20) = 印. This block alone fires,
' TertiaryValues(20) becomes the two spaces plus this verse, and the same text is copied to
' Captions(20).
If date2(loop1 + 1) = "食" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'楼阁重重光明满，栏杆曲曲好花艳'，此年一帆风顺，贵人引进，有财有喜，凡谋可为。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'云深有月光难见，海阔无风浪自涌'，此年如行独木桥，诸多不吉，家事不和，破财离散，疾病缠身。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'春回芳草依旧绿，时到梅花自然香'，此年顺利发展，事业兴旺，恋爱成功。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'运蹇时乖莫强求，今日徒劳枉费思'，此年凶多吉少，无中生有，矛盾反复，事端多多。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'拨开天上云千里，跃出南山月一轮'，此年似蜻蜓出网，辞旧迎新。保持信义，必有果得。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'风风雨雨皆祥瑞，万紫千红总是春'，此年添人进口，财利双收，但要度势而行，不可蛮干。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'朔风凛凛进寒窗，衰草凋零叶更黄'，此年凶多吉少，不可自作聪明，要和气待人。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'浮云卷尽碧空净，春风融合瑞气多'，此年合作可谋，财品兼优，利润可观，三思后行，事业有为。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'何需苦心求佳境，自有奇葩逢早春'，此年顺利，如大路行车，得贵人提拔，人气机盛，婚姻有成。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "食" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'燕子双飞绕画堂，春风几度断肝肠'，此年风雨交袭，乐极生悲，劳力劳心，勿贪宜守。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 伤 group, any relation text outside the ten labels, in either array, falls through all ten
' tests, and the entry keeps an empty verdict.
If date2(loop1 + 1) = "伤" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'灾殃临身多烦恼，月朗云遮少光明'，此年烦恼频生，诸多不顺。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'多因风雨花零落，欲渡清溪欠便船'，此年凶多吉少，损利伤财，亲人反目，防婚姻有变。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'谋事难成水载道，漏船又遇顶头风'，此年愁眉难舒，被动不利，破财罹病。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'一池春水今朝雨，满池残花昨夜风'，此年是非多端，官讼连累，提防小人(当心钱财！)。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'马走平川离险路，梅花喜开阳春时'，此年坦途走马， 美景重来，外援内助。但凡事要细心策划。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'晓云山前雾重开，骤然风起雨又来'，此年身心不遂，无风起浪，劳碌辛苦，易生情感风波。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'红颜命薄一虚花，春风疑不到天涯'，此年失业失职，破财失恋。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'六阴极处水凝冰，造物分明未有形'，此年吉凶参半，不可自作聪明，凡事谨慎，适可而止，切勿担保。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'石燕排云晴亦雨，江豚吹浪静还风'，此年心烦意乱，坐立不安，人事不睦，忧心忡忡。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "伤" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'清风阵阵摇花落，秋雨绵绵叶飘零'，此年困难重重，破财损利，家事不宁。"
Captions(loop1) = TertiaryValues(loop1)
End If
' The 财 group is keyed on the luck relation of entry loop1 + 1, so a verdict at a band edge
' reflects the next band. With A3 = 4, entry 14 uses date2(15), taken from LuckPillars(1), while
' date1(14) still holds LuckPillars(0).
If date2(loop1 + 1) = "财" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'稳居宝座行善德，财禄功名自有期'，此年人事利达，平安康泰，凡事三思，不可冲动，合伙不利，求之莫急。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'静坐终有福气发，动则宜防意外伤'，此年守之则安，动则不利，要等待良机，防破财伤身，六亲反目。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'嫩草抽芽风势恶，全凭老草傍其身'，此年会有冲突，宜安分守业，好自为之。分居离散，难从人意。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'牡丹堪称花富贵，散向人间尽是香'，此年经营发达，凡事顺调，多财多利，大有余庆。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'改换门庭事业新，锦衣玉食福并臻'，此年事业有变，广振门庭，思想闪光，但要节约开支。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'财如春水源源进，福似桃花朵朵开'，此年顺水推舟，财利双收，事业兴旺，婚姻美满。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'财源好似春流水，事业犹似日流光'，此年办事亨通，财利有增，事业繁荣，注意同异性交往引起的误会和麻烦。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'时来事转命徒顺，运到财源似水流'，此年大有良机，名望可得，一帆风顺，财利亨通。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'展蓬张帆游大海，忽然一阵顶头风'，此年顺中有逆，劳神费力，暗箭难防，上当损财。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "财" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'七夕云夜情难会，煎愁牛女断肝肠'，此年不利，凡事需谨慎，防美人计，易患疾病，亲人无靠。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 才 group, entry 12 is the earliest tested, and it reads date2(13) and date3(12).
If date2(loop1 + 1) = "才" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'杆上鱼儿初上钩，忽遇雁鸭水中游'，此年事业不利，百困交集，损财失利。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'有财有禄享晚景，无忧无虑乐升平'，此年春光焕彩，事业昌盛，受人提拔。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'妙笔生辉交万方，功名利禄自辉煌'，此年家门光彩，地位升迁，或者工作关系发生变化；半截--利益丰厚。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'五行秀气遍生财，天高地阔月闪光'，此年有外财，经营有利，景况宜人。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'南方走遍转北方，求财谋利不相当'，此年不利，防止买卖倒闭，被骗破财，亲人离散。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'走遍江山千万里，徒劳心计枉费功'，此年劳而无功，愁眉不展，碌碌无为，莫管闲事。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'虽有浮云掩月光，清风一阵天地畅'，此年虽有不利，频起家庭风波，但只要忍耐，财物有进。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'天赐贞祥喜庆多，花前月下听赞歌'，此年凡谋有成，财源滚滚，锐意进取，必有所获。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'水满池塘花满枝，蜂飞蝶舞蛙鸣时'，此年较好，可从无到有，多财多利，一帆风顺。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "才" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'乍雨乍晴春不定，花开花落两无情'，此年吉凶参半，交易当心，防止被骗，婚姻有阻。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 杀 group, the two full-width spaces before each verse match the indent used for the
' luck-period description lines.
If date2(loop1 + 1) = "杀" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'无端夜雨迷秋月，不义狂风折好花'，此年有不测风云，事多缠绵，但要好事多磨，力求平和。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'飞符为患又为灾，啾唧无端兆破财'，此年经营不利，周转不灵，病苦丧事伴身。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'玉兔催人投宿处，金鸡唤客束行装'，此年悲苦交集，一片迷茫，凶祸破财。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'花乍发时便凋谢，风雨无情闹人间'，此年风云遮日，身病受害，要防患于未然。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'黄金久掩在泥沙，待出露时自光华'，此年外美内虚，需忍耐等待，以守为安。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'心烦意乱思绪变，百结千愁事难成'，此年愁肠频多，产业变动，感情麻烦，一涌而上。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'疾病口舌破财事，凡事谋为不称心'，此年口舌是非叠起，家庭内外情感波折，凡谋不遂，多有阻碍。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'一朝细雨一朝晴，晴不多时雨又倾'，此年半晴半雨，劳苦失意，损财罹病。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'叩门声急是非多，官司来了降病魔'，此年有不测风云，官非易惹，疾病缠身。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "杀" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'比翼紫燕两分飞，如意郎君心何归'，此年平地起风波，不是居所迁动，就是工作有变动。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 官 group, each appended string is fixed text with no chart value inside it, so entries
' with the same pair of relations receive identical verdicts.
If date2(loop1 + 1) = "官" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'官印相坐时运好，杏花春暖又生辉'，此年佳景美妙，名利双收，升格进财。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'运去势衰君不知，灾患并起祸罹身'，此年道路崎岖，灾难伴身，六亲不和。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'官贵显通为富贵，时来运转乘时兴'，此年利人利己，名声远扬，运事兴旺。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'山高水深多陷处，果有舟车不用行'，此年要安分守己，自重自爱，防意外不测。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'克勤克俭称素女，内助持家事有方'，此年出门有利，自然为福，风和日丽。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'南楼虽报三更月，半夜子规尚且啼'，此年有事业失恋之厄，人情反复，疾厄多病。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'时到运通精神爽，春风处处草木英'，此年机遇良好，要谨慎从事，仗义守信。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'早年发财如流水，中年到底难留名'，此年十分美景，财益名扬，但防止引火烧身。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'凡事三思而后行，不可自作小聪明'，此年勿管闲事，宜守宜静，防被暗箭所伤。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "官" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'不料乌云遮明月，谁知冷雪进衣衫'，此年需防冷箭，有破败之厄，交情之苦。"
Captions(loop1) = TertiaryValues(loop1)
End If
' In the 枭 group, the loop1 >= 12 guard is repeated in every one of the hundred conditions, so
' changing the first entry that gets a verdict means changing each of them.
If date2(loop1 + 1) = "枭" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'风云不甚云淡淡，花开无奈雨淋淋'，此年办事多阻，困苦徒劳，身不得安。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'风弄竹声惊犬吠，月移花影惹鸡鸣'，此年凶多吉少，灾难病痛，死别离散。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'雨落翠竹流珠泪，雪压梅花戴素冠'，此年人事不和，职权不稳，家门不幸。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'当年乐曲不敢闻，弹出新调刑有声'，此年只宜静守，不可强求，否则失败难免，应弃旧图新，更新认识，引以为戒；同性交往防止口舌，异性接触警防误会。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'龙入碧潭增奇色，虎跃深谷振精神'，此年得贵人提携，事业兴旺，风光自得。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'雉鸟觅食各自飞，情人反目难和合'，今年麻烦重重，朋友、同学、人际社会交往关系、严重的发生家庭婚恋失败，应自尊自重。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'虚名虚利而无成，燕语莺声不称情'，此年事多反复，职务、职业、事业波动不利，恐防家庭、情感有变，疾病缠身，心想事未成。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'花枝乍发遇冷霜，当空明月云遮光'，此年身罹疾病，刑克多端，诸多不顺。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'滨河持杆莫钓鱼，风雨凄凄宜避居'，此年对己不利，灾难重重，宜安分守己，小心行事。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "枭" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'踏遍艰险又是关，千里跋涉路遥远'，此年浮云暗日，恩怨相害，劳而无功，宜守宜静。"
Captions(loop1) = TertiaryValues(loop1)
End If
' The 印 group is the last. After it the loop moves to the next entry, so one entry's flags, year
' line, heading and verdict are all set within a single pass.
If date2(loop1 + 1) = "印" And date3(loop1) = "印" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'口念弥陀不脱尘，在家修道敬鬼神'，此年家事不宁，劳苦奔波，孝服凶灾。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "枭" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'风卷弱柳无气力，云遮月影未分明'，此年宜静不宜动，勿贪勿占，只宜固守，否则破财伤身。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "官" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'好似花开当午日，恰如嫩柳遇春风'，此年谋事易成，升跃进取，技艺有成。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "杀" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'文质彬彬君子志，笔走龙蛇学子风'，此年才德兼备，添丁发财，婚姻如意。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "才" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'花枝招展情切切，水流叶落恨茫茫'，此年一喜一忧，一成一败，沉着应战。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "财" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'南北东西皆亨通，往来有利乐无穷'，此年财源广进， 川流不息，繁荣兴盛。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "伤" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'维持屋里春风满，织绵机中度月零'，此年诸多不顺，破财失利，无是生非。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "食" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'财源交换声望重，家业兴隆气象新'，此年吉祥如意，大有余庆，财源广进。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "比" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'后运兆示家业盛，众星捧月乐融融'，此年如平途走马，一路顺风，事业有成，计谋而生。"
Captions(loop1) = TertiaryValues(loop1)
End If
If date2(loop1 + 1) = "印" And date3(loop1) = "劫" And loop1 >= 12 Then
TertiaryValues(loop1) = TertiaryValues(loop1) & "　　" & "'夫妻本是同林鸟，大限来时各自飞'，此年心灰意冷，凡事持重，和气行事。"
Captions(loop1) = TertiaryValues(loop1)
End If
Next
End Sub
End Module
