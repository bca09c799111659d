' Lists the child gates (关煞) that a chart meets by testing fixed tables of character pairs and
' writing every match into DayNameText. One routine does all the work. It reads the character in
' PillarNames(1), which is compared against 甲 to 癸, the branch characters in PillarNames(2) and
' PillarNames(8), and the number in LunarBirthMonth, so these module-level values must already
' describe the chart before it is called. Each test is a separate If, so the result is the union
' of all rules that hold, listed in source order. Nothing else is written, so calling it again on
' an unchanged chart gives the same text.
Partial Module BaziChart

    ''' <summary>
    ''' Rebuilds DayNameText from the heading on every call, so any earlier list is replaced rather
    ''' than extended. Reads PillarNames(1), PillarNames(2), PillarNames(8) and LunarBirthMonth.
    ''' PillarNames needs an index of at least 8, or the first test throws. Each matching gate is
    ''' appended with a trailing "、", so a non-empty list ends with that separator. A chart with no
    ''' match leaves only the heading. Gates appear in the order of the If blocks below, several can
    ''' apply to one chart, and none is added twice in one call.
    ''' </summary>
    Public Sub BuildGateNames()
        ' In every condition below, And binds tighter than Or, so each unbracketed clause reads as
        ' one required pair of values. VB's And and Or do not short-circuit, so every comparison
        ' in a condition is evaluated even after one clause has already matched.
        DayNameText = "小儿关煞："
        ' The first seven tests pair PillarNames(1) with PillarNames(8). Here each group of
        ' characters needs one branch: 乙 with 戌 matches the second clause, while 乙 with 午 fails
        ' all four.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "己") And PillarNames(8) = "午" Or (PillarNames(1) = "乙" Or PillarNames(1) = "戊") And PillarNames(8) = "戌" Or (PillarNames(1) = "丙" Or PillarNames(1) = "丁" Or PillarNames(1) = "壬" Or PillarNames(1) = "癸") And PillarNames(8) = "子" Or (PillarNames(1) = "庚" Or PillarNames(1) = "辛") And PillarNames(8) = "寅" Then
            DayNameText = DayNameText & "雷公关、"
        End If
        ' The ten characters fall into three groups (甲乙丙丁, 戊己庚, 辛壬癸), and each group accepts its
        ' own set of three branches. So 丙 with 辰 matches, but 戊 with 辰 does not.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "乙" Or PillarNames(1) = "丙" Or PillarNames(1) = "丁") And (PillarNames(8) = "申" Or PillarNames(8) = "子" Or PillarNames(8) = "辰") Or (PillarNames(1) = "戊" Or PillarNames(1) = "己" Or PillarNames(1) = "庚") And (PillarNames(8) = "亥" Or PillarNames(8) = "卯" Or PillarNames(8) = "未") Or (PillarNames(1) = "辛" Or PillarNames(1) = "壬" Or PillarNames(1) = "癸") And (PillarNames(8) = "寅" Or PillarNames(8) = "午" Or PillarNames(8) = "戌") Then
            DayNameText = DayNameText & "取命关、"
        End If
        ' 戊 and 己 are tested separately, each with one branch, while the other characters go in
        ' pairs with two branches. So 戊 with 午 matches, but 己 with 午 does not.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "乙") And (PillarNames(8) = "午" Or PillarNames(8) = "未") _
        Or (PillarNames(1) = "丙" Or PillarNames(1) = "丁") And (PillarNames(8) = "巳" Or PillarNames(8) = "辰") _
        Or PillarNames(1) = "戊" And PillarNames(8) = "午" _
        Or PillarNames(1) = "己" And PillarNames(8) = "未" _
        Or (PillarNames(1) = "庚" Or PillarNames(1) = "辛") And PillarNames(8) = "寅" _
        Or (PillarNames(1) = "壬" Or PillarNames(1) = "癸") And PillarNames(8) = "丑" Then
            DayNameText = DayNameText & "断肠关、"
        End If
        ' Each pair of characters accepts two branches, except 庚 and 辛, which accept only 寅. For
        ' example, 丁 with 申 adds 千日关.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "乙") And (PillarNames(8) = "辰" Or PillarNames(8) = "午") _
        Or (PillarNames(1) = "丙" Or PillarNames(1) = "丁") And (PillarNames(8) = "酉" Or PillarNames(8) = "申") _
        Or (PillarNames(1) = "戊" Or PillarNames(1) = "己") And (PillarNames(8) = "戌" Or PillarNames(8) = "巳") _
        Or (PillarNames(1) = "庚" Or PillarNames(1) = "辛") And PillarNames(8) = "寅" _
        Or (PillarNames(1) = "壬" Or PillarNames(1) = "癸") And (PillarNames(8) = "亥" Or PillarNames(8) = "丑") Then
            DayNameText = DayNameText & "千日关、"
        End If
        ' Characters are paired five places apart in 甲…癸 order (甲己, 乙庚, 丙辛, 丁壬, 戊癸), and each pair
        ' needs exactly one branch. For example, 辛 with 申 adds 落井关, while 辛 with 子 does not.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "己") And PillarNames(8) = "巳" _
        Or (PillarNames(1) = "乙" Or PillarNames(1) = "庚") And PillarNames(8) = "子" _
        Or (PillarNames(1) = "丙" Or PillarNames(1) = "辛") And PillarNames(8) = "申" _
        Or (PillarNames(1) = "丁" Or PillarNames(1) = "壬") And PillarNames(8) = "戌" _
        Or (PillarNames(1) = "戊" Or PillarNames(1) = "癸") And PillarNames(8) = "卯" Then
            DayNameText = DayNameText & "落井关、"
        End If
        ' 庚 alone accepts 亥, 卯 and 未, while 辛 joins 壬 and 癸 on 寅, 午 and 戌. The four characters
        ' 乙丙丁戊 accept only 子. For example, 甲 with 酉 matches the first clause.
        If (PillarNames(1) = "甲" Or PillarNames(1) = "己") And (PillarNames(8) = "丑" Or PillarNames(8) = "巳" Or PillarNames(8) = "酉") _
        Or (PillarNames(1) = "乙" Or PillarNames(1) = "丙" Or PillarNames(1) = "丁" Or PillarNames(1) = "戊") And PillarNames(8) = "子" _
        Or PillarNames(1) = "庚" And (PillarNames(8) = "亥" Or PillarNames(8) = "卯" Or PillarNames(8) = "未") _
        Or (PillarNames(1) = "辛" Or PillarNames(1) = "壬" Or PillarNames(1) = "癸") And (PillarNames(8) = "寅" Or PillarNames(8) = "午" Or PillarNames(8) = "戌") Then
            DayNameText = DayNameText & "鸡飞关、"
        End If
        ' This is close to the 鸡飞关 test, but 乙丙丁戊 here accept 申, 子 and 辰, and 辛 sits with 庚. So 丙
        ' with 申 adds 铁蛇关 but not 鸡飞关, and 辛 with 卯 does the same.
        If (PillarNames(1) = "丙" Or PillarNames(1) = "丁" Or PillarNames(1) = "乙" Or PillarNames(1) = "戊") And (PillarNames(8) = "申" Or PillarNames(8) = "子" Or PillarNames(8) = "辰") _
        Or (PillarNames(1) = "甲" Or PillarNames(1) = "己") And (PillarNames(8) = "巳" Or PillarNames(8) = "酉" Or PillarNames(8) = "丑") _
        Or (PillarNames(1) = "庚" Or PillarNames(1) = "辛") And (PillarNames(8) = "亥" Or PillarNames(8) = "卯" Or PillarNames(8) = "未") _
        Or (PillarNames(1) = "壬" Or PillarNames(1) = "癸") And (PillarNames(8) = "寅" Or PillarNames(8) = "午" Or PillarNames(8) = "戌") Then
            DayNameText = DayNameText & "铁蛇关、"
        End If
        ' Months are taken in quarters 1–3, 4–6, 7–9 and 10–12. A LunarBirthMonth outside 1 to 12
        ' matches no month-based gate in this routine.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "子" Or PillarNames(8) = "亥") _
        Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "未" Or PillarNames(8) = "卯") _
        Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And (PillarNames(8) = "戌" Or PillarNames(8) = "寅") _
        Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And (PillarNames(8) = "丑" Or PillarNames(8) = "辰") Then
            ' For example, LunarBirthMonth 5 with PillarNames(8) 卯 matches through the second
            ' quarter and appends 急脚关, while month 5 with 亥 does not.
            DayNameText = DayNameText & "急脚关、"
        End If
        ' From here the tests pair PillarNames(2) with PillarNames(8). This one lists each of the
        ' twelve branch values exactly once, each with one required partner. For example, 寅 needs
        ' 未, so 寅 with 午 adds nothing here.
        If PillarNames(2) = "子" And PillarNames(8) = "酉" Or PillarNames(2) = "丑" And PillarNames(8) = "午" Or PillarNames(2) = "寅" And PillarNames(8) = "未" Or PillarNames(2) = "卯" And PillarNames(8) = "申" Or PillarNames(2) = "辰" And PillarNames(8) = "亥" _
        Or PillarNames(2) = "巳" And PillarNames(8) = "戌" Or PillarNames(2) = "午" And PillarNames(8) = "丑" Or PillarNames(2) = "未" And PillarNames(8) = "寅" Or PillarNames(2) = "申" And PillarNames(8) = "卯" Or PillarNames(2) = "酉" And PillarNames(8) = "子" _
        Or PillarNames(2) = "戌" And PillarNames(8) = "巳" Or PillarNames(2) = "亥" And PillarNames(8) = "辰" Then
            DayNameText = DayNameText & "鬼门关、"
        End If
        ' In 子丑寅…亥 order, each step forward in PillarNames(2) moves the required PillarNames(8)
        ' one step back. So 子 needs 辰, 丑 needs 卯, and 寅 and 申 each need themselves, so equal
        ' fields match in those two cases.
        If PillarNames(2) = "子" And PillarNames(8) = "辰" Or PillarNames(2) = "丑" And PillarNames(8) = "卯" Or PillarNames(2) = "寅" And PillarNames(8) = "寅" Or PillarNames(2) = "卯" And PillarNames(8) = "丑" Or PillarNames(2) = "辰" And PillarNames(8) = "子" _
        Or PillarNames(2) = "巳" And PillarNames(8) = "亥" Or PillarNames(2) = "午" And PillarNames(8) = "戌" Or PillarNames(2) = "未" And PillarNames(8) = "酉" Or PillarNames(2) = "申" And PillarNames(8) = "申" Or PillarNames(2) = "酉" And PillarNames(8) = "未" _
        Or PillarNames(2) = "戌" And PillarNames(8) = "午" Or PillarNames(2) = "亥" And PillarNames(8) = "巳" Then
            DayNameText = DayNameText & "五鬼关、"
        End If
        ' The required PillarNames(8) is always two places before PillarNames(2) in the
        ' twelve-branch order, wrapping around. For example, 子 needs 戌, 寅 needs 子, and 亥 needs 酉.
        If PillarNames(2) = "子" And PillarNames(8) = "戌" Or PillarNames(2) = "丑" And PillarNames(8) = "亥" Or PillarNames(2) = "寅" And PillarNames(8) = "子" Or PillarNames(2) = "卯" And PillarNames(8) = "丑" Or PillarNames(2) = "辰" And PillarNames(8) = "寅" _
        Or PillarNames(2) = "巳" And PillarNames(8) = "卯" Or PillarNames(2) = "午" And PillarNames(8) = "辰" Or PillarNames(2) = "未" And PillarNames(8) = "巳" Or PillarNames(2) = "申" And PillarNames(8) = "午" Or PillarNames(2) = "酉" And PillarNames(8) = "未" _
        Or PillarNames(2) = "戌" And PillarNames(8) = "申" Or PillarNames(2) = "亥" And PillarNames(8) = "酉" Then
            DayNameText = DayNameText & "天狗关、"
        End If
        ' Both fields are split into the same three groups of four. The first two groups match
        ' across each other, and the third matches within itself. So 卯 with 未 matches, 卯 with 酉
        ' does not, and 申 with 巳 does.
        If (PillarNames(2) = "子" Or PillarNames(2) = "卯" Or PillarNames(2) = "午" Or PillarNames(2) = "酉") And (PillarNames(8) = "辰" Or PillarNames(8) = "戌" Or PillarNames(8) = "丑" Or PillarNames(8) = "未") _
        Or (PillarNames(2) = "丑" Or PillarNames(2) = "辰" Or PillarNames(2) = "未" Or PillarNames(2) = "戌") And (PillarNames(8) = "子" Or PillarNames(8) = "午" Or PillarNames(8) = "卯" Or PillarNames(8) = "酉") _
        Or (PillarNames(2) = "寅" Or PillarNames(2) = "巳" Or PillarNames(2) = "申" Or PillarNames(2) = "亥") And (PillarNames(8) = "寅" Or PillarNames(8) = "巳" Or PillarNames(8) = "申" Or PillarNames(8) = "亥") Then
            DayNameText = DayNameText & "和尚关、"
        End If
        ' PillarNames(2) is grouped in fours of three apart (子辰申, 丑巳酉, 寅午戌, 卯未亥), and each group
        ' needs one branch. For example, 辰 with 巳 adds 短命关.
        If (PillarNames(2) = "子" Or PillarNames(2) = "辰" Or PillarNames(2) = "申") And PillarNames(8) = "巳" Or (PillarNames(2) = "丑" Or PillarNames(2) = "巳" Or PillarNames(2) = "酉") And PillarNames(8) = "寅" Or (PillarNames(2) = "寅" Or PillarNames(2) = "午" Or PillarNames(2) = "戌") And PillarNames(8) = "辰" Or (PillarNames(2) = "卯" Or PillarNames(2) = "未" Or PillarNames(2) = "亥") And PillarNames(8) = "未" Then
            DayNameText = DayNameText & "短命关、"
        End If
        ' Three groups of four branches each need a single PillarNames(8). For example, 午 with 丑
        ' adds 埋儿关, but 午 with 卯 does not.
        If (PillarNames(2) = "子" Or PillarNames(2) = "卯" Or PillarNames(2) = "午" Or PillarNames(2) = "酉") And PillarNames(8) = "丑" Or (PillarNames(2) = "丑" Or PillarNames(2) = "辰" Or PillarNames(2) = "未" Or PillarNames(2) = "戌") And PillarNames(8) = "卯" Or (PillarNames(2) = "寅" Or PillarNames(2) = "巳" Or PillarNames(2) = "申" Or PillarNames(2) = "亥") And PillarNames(8) = "申" Then
            DayNameText = DayNameText & "埋儿关、"
        End If
        ' Each of the twelve PillarNames(2) values appears in exactly one clause, so each has
        ' exactly one required partner. For example, 卯 needs 子 and 酉 needs 寅.
        If (PillarNames(2) = "子" Or PillarNames(2) = "辰" Or PillarNames(2) = "巳" Or PillarNames(2) = "未" Or PillarNames(2) = "戌") And PillarNames(8) = "午" Or (PillarNames(2) = "丑" Or PillarNames(2) = "申" Or PillarNames(2) = "亥") And PillarNames(8) = "未" Or PillarNames(2) = "寅" And PillarNames(8) = "巳" Or PillarNames(2) = "卯" And PillarNames(8) = "子" Or (PillarNames(2) = "午" Or PillarNames(2) = "酉") And PillarNames(8) = "寅" Then
            DayNameText = DayNameText & "汤火关、"
        End If
        ' Again each PillarNames(2) value appears once. For example, 酉 and 亥 both need 亥, so 亥 in
        ' both fields matches.
        If (PillarNames(2) = "子" Or PillarNames(2) = "寅") And PillarNames(8) = "巳" Or (PillarNames(2) = "丑" Or PillarNames(2) = "戌") And PillarNames(8) = "未" Or PillarNames(2) = "卯" And PillarNames(8) = "子" Or (PillarNames(2) = "辰" Or PillarNames(2) = "巳" Or PillarNames(2) = "申") And PillarNames(8) = "午" Or (PillarNames(2) = "午" Or PillarNames(2) = "未") And PillarNames(8) = "丑" Or (PillarNames(2) = "酉" Or PillarNames(2) = "亥") And PillarNames(8) = "亥" Then
            DayNameText = DayNameText & "撞命关、"
        End If
        ' Each group of three accepts two branches, and 午 is accepted by more than one group. For
        ' example, 申 with 巳 matches, and so does 亥 with 午.
        If (PillarNames(2) = "子" Or PillarNames(2) = "辰" Or PillarNames(2) = "申") And (PillarNames(8) = "午" Or PillarNames(8) = "巳") Or (PillarNames(2) = "丑" Or PillarNames(2) = "巳" Or PillarNames(2) = "酉") And (PillarNames(8) = "卯" Or PillarNames(8) = "子") Or (PillarNames(2) = "寅" Or PillarNames(2) = "午" Or PillarNames(2) = "戌") And (PillarNames(8) = "午" Or PillarNames(8) = "辰") Or (PillarNames(2) = "寅" Or PillarNames(2) = "午" Or PillarNames(2) = "戌") And (PillarNames(8) = "午" Or PillarNames(8) = "辰") Or (PillarNames(2) = "卯" Or PillarNames(2) = "未" Or PillarNames(2) = "亥") And (PillarNames(8) = "申" Or PillarNames(8) = "午") Then
            DayNameText = DayNameText & "天吊关、"
        End If
        ' Only months 1 to 6, 8 and 10 appear, so LunarBirthMonth 7, 9, 11 or 12 never adds 白虎关.
        ' Months 1 and 2 accept 申 or 酉, and months 4 to 6 accept 卯 or 丑.
        If LunarBirthMonth = 1 And (PillarNames(8) = "申" Or PillarNames(8) = "酉") Or LunarBirthMonth = 2 And (PillarNames(8) = "申" Or PillarNames(8) = "酉") Or LunarBirthMonth = 3 And (PillarNames(8) = "子" Or PillarNames(8) = "戌") Or LunarBirthMonth = 4 And (PillarNames(8) = "卯" Or PillarNames(8) = "丑") Or LunarBirthMonth = 5 And (PillarNames(8) = "卯" Or PillarNames(8) = "丑") Or LunarBirthMonth = 6 And (PillarNames(8) = "卯" Or PillarNames(8) = "丑") Or LunarBirthMonth = 8 And PillarNames(8) = "卯" Or LunarBirthMonth = 10 And PillarNames(8) = "卯" Then
            DayNameText = DayNameText & "白虎关、"
        End If
        ' All twelve months appear, each with exactly one branch. For example, month 5 needs 戌 and
        ' month 11 needs 亥.
        If LunarBirthMonth = 1 And PillarNames(8) = "寅" Or LunarBirthMonth = 2 And PillarNames(8) = "卯" Or LunarBirthMonth = 3 And PillarNames(8) = "申" Or LunarBirthMonth = 4 And PillarNames(8) = "丑" Or LunarBirthMonth = 5 And PillarNames(8) = "戌" Or LunarBirthMonth = 6 And PillarNames(8) = "酉" Or LunarBirthMonth = 7 And PillarNames(8) = "辰" Or LunarBirthMonth = 8 And PillarNames(8) = "巳" Or LunarBirthMonth = 9 And PillarNames(8) = "午" Or LunarBirthMonth = 10 And PillarNames(8) = "未" Or LunarBirthMonth = 11 And PillarNames(8) = "亥" Or LunarBirthMonth = 12 And PillarNames(8) = "子" Then
            DayNameText = DayNameText & "断桥关、"
        End If
        ' Each quarter has one branch: 午, 酉, 子 and 卯 in turn. For example, month 8 with 子 adds
        ' 夜啼关.
        If LunarBirthMonth = 1 And PillarNames(8) = "午" Or LunarBirthMonth = 2 And PillarNames(8) = "午" Or LunarBirthMonth = 3 And PillarNames(8) = "午" Or LunarBirthMonth = 4 And PillarNames(8) = "酉" Or LunarBirthMonth = 5 And PillarNames(8) = "酉" Or LunarBirthMonth = 6 And PillarNames(8) = "酉" Or LunarBirthMonth = 7 And PillarNames(8) = "子" Or LunarBirthMonth = 8 And PillarNames(8) = "子" Or LunarBirthMonth = 9 And PillarNames(8) = "子" Or LunarBirthMonth = 10 And PillarNames(8) = "卯" Or LunarBirthMonth = 11 And PillarNames(8) = "卯" Or LunarBirthMonth = 12 And PillarNames(8) = "卯" Then
            DayNameText = DayNameText & "夜啼关、"
        End If
        ' Months six apart share a rule (1 and 7, 2 and 8, and so on), and each rule accepts two
        ' branches that are six places apart. For example, month 9 with 卯 adds 四柱关.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 7) And (PillarNames(8) = "巳" Or PillarNames(8) = "亥") Or (LunarBirthMonth = 2 Or LunarBirthMonth = 8) And (PillarNames(8) = "辰" Or PillarNames(8) = "戌") Or (LunarBirthMonth = 3 Or LunarBirthMonth = 9) And (PillarNames(8) = "酉" Or PillarNames(8) = "卯") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 10) And (PillarNames(8) = "寅" Or PillarNames(8) = "申") Or (LunarBirthMonth = 5 Or LunarBirthMonth = 11) And (PillarNames(8) = "丑" Or PillarNames(8) = "未") Or (LunarBirthMonth = 6 Or LunarBirthMonth = 12) And (PillarNames(8) = "子" Or PillarNames(8) = "午") Then
            DayNameText = DayNameText & "四柱关、"
        End If
        ' Each quarter accepts two branches. For example, month 12 with 戌 adds 四季关, while month 12
        ' with 辰 does not.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "巳" Or PillarNames(8) = "丑") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "辰" Or PillarNames(8) = "申") Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And (PillarNames(8) = "未" Or PillarNames(8) = "亥") Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And (PillarNames(8) = "寅" Or PillarNames(8) = "戌") Then
            DayNameText = DayNameText & "四季关、"
        End If
        ' The last two quarters accept a single branch. Month 10 with 丑 adds 水火关 here and also
        ' meets the 深水关, 浴盆关 and 血盆关 tests below, so one chart can add all four.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "戌" Or PillarNames(8) = "未") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "辰" Or PillarNames(8) = "丑") Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And PillarNames(8) = "酉" Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And PillarNames(8) = "丑" Then
            DayNameText = DayNameText & "水火关、"
        End If
        ' This differs from the 水火关 test only in the first two quarters. For example, month 8 with
        ' 酉 satisfies both tests and appends both names.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "申" Or PillarNames(8) = "寅") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And PillarNames(8) = "未" Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And PillarNames(8) = "酉" Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And PillarNames(8) = "丑" Then
            DayNameText = DayNameText & "深水关、"
        End If
        ' 子 is accepted in both the first and the last quarter. For example, month 11 with 子 adds
        ' 无情关, and so does month 2 with 子.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "子" Or PillarNames(8) = "酉" Or PillarNames(8) = "寅") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "巳" Or PillarNames(8) = "亥" Or PillarNames(8) = "戌") Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And (PillarNames(8) = "丑" Or PillarNames(8) = "申") Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And (PillarNames(8) = "午" Or PillarNames(8) = "子") Then
            DayNameText = DayNameText & "无情关、"
        End If
        ' Each quarter needs one branch: 辰, 未, 戌 and 丑. For example, month 3 with 辰 adds 浴盆关.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And PillarNames(8) = "辰" Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And PillarNames(8) = "未" Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And PillarNames(8) = "戌" Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And PillarNames(8) = "丑" Then
            DayNameText = DayNameText & "浴盆关、"
        End If
        ' The months are written out one by one, but the three months of each quarter share the
        ' same two branches. For example, month 9 with 亥 adds 血盆关.
        If LunarBirthMonth = 1 And (PillarNames(8) = "辰" Or PillarNames(8) = "戌") Or LunarBirthMonth = 2 And (PillarNames(8) = "辰" Or PillarNames(8) = "戌") Or LunarBirthMonth = 3 And (PillarNames(8) = "辰" Or PillarNames(8) = "戌") Or LunarBirthMonth = 4 And (PillarNames(8) = "丑" Or PillarNames(8) = "未") Or LunarBirthMonth = 5 And (PillarNames(8) = "丑" Or PillarNames(8) = "未") Or LunarBirthMonth = 6 And (PillarNames(8) = "丑" Or PillarNames(8) = "未") Or LunarBirthMonth = 7 And (PillarNames(8) = "戌" Or PillarNames(8) = "亥") Or LunarBirthMonth = 8 And (PillarNames(8) = "戌" Or PillarNames(8) = "亥") Or LunarBirthMonth = 9 And (PillarNames(8) = "戌" Or PillarNames(8) = "亥") Or LunarBirthMonth = 10 And (PillarNames(8) = "丑" Or PillarNames(8) = "寅") Or LunarBirthMonth = 11 And (PillarNames(8) = "丑" Or PillarNames(8) = "寅") Or LunarBirthMonth = 12 And (PillarNames(8) = "丑" Or PillarNames(8) = "寅") Then
            DayNameText = DayNameText & "血盆关、"
        End If
        ' Each quarter accepts a pair of branches. For example, month 7 with 午 adds 阎王关, and month
        ' 11 with 卯 does the same.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "丑" Or PillarNames(8) = "未") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "辰" Or PillarNames(8) = "戌") Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And (PillarNames(8) = "子" Or PillarNames(8) = "午") Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And (PillarNames(8) = "寅" Or PillarNames(8) = "卯") Then
            DayNameText = DayNameText & "阎王关、"
        End If
        ' This one appends 将军箭 in the same way as the gates, with three branches per quarter. For
        ' example, month 4 with 卯 matches.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 2 Or LunarBirthMonth = 3) And (PillarNames(8) = "辰" Or PillarNames(8) = "戌" Or PillarNames(8) = "酉") Or (LunarBirthMonth = 4 Or LunarBirthMonth = 5 Or LunarBirthMonth = 6) And (PillarNames(8) = "子" Or PillarNames(8) = "卯" Or PillarNames(8) = "未") Or (LunarBirthMonth = 7 Or LunarBirthMonth = 8 Or LunarBirthMonth = 9) And (PillarNames(8) = "丑" Or PillarNames(8) = "寅" Or PillarNames(8) = "午") Or (LunarBirthMonth = 10 Or LunarBirthMonth = 11 Or LunarBirthMonth = 12) And (PillarNames(8) = "巳" Or PillarNames(8) = "申" Or PillarNames(8) = "亥") Then
            DayNameText = DayNameText & "将军箭、"
        End If
        ' Only the first quarter (丑) and the third quarter (未) are listed, so months 4 to 6 and 10
        ' to 12 never add 三丘关.
        If LunarBirthMonth = 1 And PillarNames(8) = "丑" Or LunarBirthMonth = 2 And PillarNames(8) = "丑" Or LunarBirthMonth = 3 And PillarNames(8) = "丑" Or LunarBirthMonth = 7 And PillarNames(8) = "未" Or LunarBirthMonth = 8 And PillarNames(8) = "未" Or LunarBirthMonth = 9 And PillarNames(8) = "未" Then
            DayNameText = DayNameText & "三丘关、"
        End If
        ' Each quarter has one branch: 酉, 子, 卯 and 午. For example, month 6 with 子 adds 坐命关.
        If LunarBirthMonth = 1 And PillarNames(8) = "酉" Or LunarBirthMonth = 2 And PillarNames(8) = "酉" Or LunarBirthMonth = 3 And PillarNames(8) = "酉" Or LunarBirthMonth = 4 And PillarNames(8) = "子" Or LunarBirthMonth = 5 And PillarNames(8) = "子" Or LunarBirthMonth = 6 And PillarNames(8) = "子" Or LunarBirthMonth = 7 And PillarNames(8) = "卯" Or LunarBirthMonth = 8 And PillarNames(8) = "卯" Or LunarBirthMonth = 9 And PillarNames(8) = "卯" Or LunarBirthMonth = 10 And PillarNames(8) = "午" Or LunarBirthMonth = 11 And PillarNames(8) = "午" Or LunarBirthMonth = 12 And PillarNames(8) = "午" Then
            DayNameText = DayNameText & "坐命关、"
        End If
        ' Months 1 to 6 need 申, 酉, 戌, 亥, 子 and 丑, and months 7 to 12 repeat that sequence. For
        ' example, month 11 needs 子.
        If LunarBirthMonth = 1 And PillarNames(8) = "申" Or LunarBirthMonth = 2 And PillarNames(8) = "酉" Or LunarBirthMonth = 3 And PillarNames(8) = "戌" Or LunarBirthMonth = 4 And PillarNames(8) = "亥" Or LunarBirthMonth = 5 And PillarNames(8) = "子" Or LunarBirthMonth = 6 And PillarNames(8) = "丑" Or LunarBirthMonth = 7 And PillarNames(8) = "申" Or LunarBirthMonth = 8 And PillarNames(8) = "酉" Or LunarBirthMonth = 9 And PillarNames(8) = "戌" Or LunarBirthMonth = 10 And PillarNames(8) = "亥" Or LunarBirthMonth = 11 And PillarNames(8) = "子" Or LunarBirthMonth = 12 And PillarNames(8) = "丑" Then
            DayNameText = DayNameText & "金锁关、"
        End If
        ' Months are grouped by their position within a quarter: first months (1, 4, 7, 10),
        ' second months, and third months. Each group accepts four branches, so month 6 with 酉
        ' adds 百日关.
        If (LunarBirthMonth = 1 Or LunarBirthMonth = 4 Or LunarBirthMonth = 7 Or LunarBirthMonth = 10) And (PillarNames(8) = "丑" Or PillarNames(8) = "辰" Or PillarNames(8) = "未" Or PillarNames(8) = "戌") Or (LunarBirthMonth = 2 Or LunarBirthMonth = 5 Or LunarBirthMonth = 8 Or LunarBirthMonth = 11) And (PillarNames(8) = "巳" Or PillarNames(8) = "寅" Or PillarNames(8) = "亥" Or PillarNames(8) = "申") Or (LunarBirthMonth = 3 Or LunarBirthMonth = 6 Or LunarBirthMonth = 9 Or LunarBirthMonth = 12) And (PillarNames(8) = "子" Or PillarNames(8) = "午" Or PillarNames(8) = "卯" Or PillarNames(8) = "酉") Then
            DayNameText = DayNameText & "百日关、"
        End If
    End Sub

End Module
