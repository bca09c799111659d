' Converts earthly-branch characters to numbers on a 12-step cycle and uses them to build
' stem-plus-branch pillar strings and star names. FindBranchIndex turns a branch into a number
' from 1 to 12: its position in BaziChart.EarthlyBranches moved back by two. GetPillar and
' GetBranchByOffset do modular arithmetic on such numbers, then add the two back before indexing
' the array. GetPillar also reads entries of other BaziChart tables, stores the branch it picks in
' LastBranch, and calls SetStemValueA before reading StemValueA. LookupStarName does not use the
' arrays; its result depends only on how many steps one branch lies after another in the fixed
' order 子丑寅卯辰巳午未申酉戌亥.
Partial Module FortuneReportBuilder



    ''' <summary>
    ''' The loop checks all twelve positions and never exits early, so if a value appears twice, the
    ''' later position wins. A match at position p gives p - 2. A branch that is not found keeps the
    ''' starting value of 12. The argument is passed ByRef but is never assigned. It must not be
    ''' Nothing, because Equals is called on it.
    ''' </summary>
    Public Function FindBranchIndex(ByRef branch As String) As Short
        Dim result As Integer = 12
        Dim index As Short = 1
        Do
            If branch.Equals(BaziChart.EarthlyBranches(index)) Then
                result = index - 2
            End If
            index = CShort(index + 1)
        Loop Until index > 12
        ' Only positions 1 and 2 can produce -1 and 0, and these checks wrap them to 11 and 12. So
        ' positions 1, 2, 3 and 12 give 11, 12, 1 and 10, and every result stays in 1 to 12.
        If result = -1 Then
            result = 11
        End If
        If result = 0 Then
            result = 12
        End If
        Return CShort(result)
    End Function
    ''' <summary>
    ''' The pillar's branch comes from combining three FindBranchIndex numbers on the 12-cycle. Its
    ''' stem is then counted from the stem value of the given stem plus the chosen branch's array
    ''' position.
    ''' </summary>
    Public Function GetPillar(ByVal stem As String, ByVal branch As String) As String
        ' Each FindBranchIndex result lies in 1 to 12, so this sum lies in 2 to 35. The added 12
        ' keeps it positive whatever the subtracted term is. Example: results 3, 5 and 4 give 3 +
        ' 5 + 12 - 4 = 16.
        Dim branchIndex As Integer = FindBranchIndex(BaziChart.LifePalacePillars(1)) + FindBranchIndex(BaziChart.PillarNames(2)) + 12 - FindBranchIndex(branch)
        ' Subtracting 12 up to three times brings the sum into 1 to 12. For example, 16 becomes 4,
        ' and the largest possible sum, 35, becomes 23 and then 11.
        If branchIndex > 12 Then
            branchIndex -= 12
        End If
        If branchIndex > 12 Then
            branchIndex -= 12
        End If
        If branchIndex > 12 Then
            branchIndex -= 12
        End If
        If branchIndex = 0 Then
            branchIndex = 12
        End If
        ' Adding two undoes the shift that FindBranchIndex applies, turning the 1 to 12 number
        ' back into a position in EarthlyBranches. So 4 becomes 6, while 11 and 12 become 13 and
        ' 14 and wrap to 1 and 2.
        branchIndex += 2
        If branchIndex > 12 Then
            branchIndex -= 12
        End If
        If branchIndex = 0 Then
            branchIndex = 12
        End If
        Dim branchText As String = BaziChart.EarthlyBranches(branchIndex)
        ' The chosen branch is stored in the module-level LastBranch and replaced on every call,
        ' so code reading it sees the branch from the most recent GetPillar.
        LastBranch = branchText
        ' Order matters here: the next line reads BaziChart.StemValueA right after SetStemValueA
        ' has been given this stem.
        BaziChart.SetStemValueA(stem)
        ' The stem position is StemValueA plus the branch's array position minus three. It is
        ' wrapped into 1 to 10 before indexing HeavenlyStems. Example: StemValueA 1 with branch
        ' position 1 gives -1, which wraps to 9. Only one wrap is applied in each direction, so
        ' the raw value must lie between -9 and 20.
        Dim stemIndex As Integer = BaziChart.StemValueA + branchIndex - 3
        If stemIndex <= 0 Then
            stemIndex += 10
        End If
        If stemIndex > 10 Then
            stemIndex -= 10
        End If
        If stemIndex = 0 Then
            stemIndex = 10
        End If
        ' The result is the stem text immediately followed by the branch text, with no separator.
        Return (BaziChart.HeavenlyStems(stemIndex) & branchText)
    End Function

    ''' <summary>
    ''' Steps backward offset places around the twelve branches from the given branch, working in
    ''' the same shifted numbering as FindBranchIndex. A negative offset steps forward.
    ''' </summary>
    Public Function GetBranchByOffset(stem As String, branch As String, offset As Integer) As String
        ' Only one wrap is applied in each direction, together with the zero check. So
        ' FindBranchIndex(branch) - offset must lie between -12 and 24 to land in 1 to 12. Any
        ' offset from -12 to 12 always meets this.
        Dim index As Integer = FindBranchIndex(branch) - offset
        If index > 12 Then
            index = index - 12
        End If
        If index <= 0 Then
            index = index + 12
        End If
        If index = 0 Then
            index = 12
        End If
        ' Example: a branch at array position 3 has number 1. With offset 3 that gives -2, which
        ' wraps to 10. Adding two yields position 12, which is three steps back from position 3
        ' around the cycle.
        index = index + 2
        If index > 12 Then
            index = index - 12
        End If
        If index = 0 Then
            index = 12
        End If

        Dim branchText As String = BaziChart.EarthlyBranches(index)
        Return branchText
    End Function

    ''' <summary>
    ''' Returns the name for the number of steps from baseBranch forward to targetBranch in the
    ''' order 子丑寅卯辰巳午未申酉戌亥. Distances 0 to 11 give 太岁, 太阳, 驿马, 太阴, 五鬼, 小耗, 大耗, 紫微, 白虎, 天德, 天狗 and
    ''' 百越. Each base block below is the previous block rotated by one place.
    ''' </summary>
    Public Function LookupStarName(ByVal baseBranch As String, ByVal targetBranch As String) As String
        ' With 子 as the base, the distance equals the target's place in the order, so this block
        ' lists the names in distance order.
        If baseBranch = "子" Then
            If targetBranch = "子" Then
                Return "太岁"
            End If
            If targetBranch = "丑" Then
                Return "太阳"
            End If
            If targetBranch = "寅" Then
                Return "驿马"
            End If
            If targetBranch = "卯" Then
                Return "太阴"
            End If
            If targetBranch = "辰" Then
                Return "五鬼"
            End If
            If targetBranch = "巳" Then
                Return "小耗"
            End If
            If targetBranch = "午" Then
                Return "大耗"
            End If
            If targetBranch = "未" Then
                Return "紫微"
            End If
            If targetBranch = "申" Then
                Return "白虎"
            End If
            If targetBranch = "酉" Then
                Return "天德"
            End If
            If targetBranch = "戌" Then
                Return "天狗"
            End If
            If targetBranch = "亥" Then
                Return "百越"
            End If
        End If
        ' From here on, each base shifts the table by one. For 丑, target 子 is eleven steps ahead,
        ' so it gets the last name, 百越.
        If baseBranch = "丑" Then
            If targetBranch = "子" Then
                Return "百越"
            End If
            If targetBranch = "丑" Then
                Return "太岁"
            End If
            If targetBranch = "寅" Then
                Return "太阳"
            End If
            If targetBranch = "卯" Then
                Return "驿马"
            End If
            If targetBranch = "辰" Then
                Return "太阴"
            End If
            If targetBranch = "巳" Then
                Return "五鬼"
            End If
            If targetBranch = "午" Then
                Return "小耗"
            End If
            If targetBranch = "未" Then
                Return "大耗"
            End If
            If targetBranch = "申" Then
                Return "紫微"
            End If
            If targetBranch = "酉" Then
                Return "白虎"
            End If
            If targetBranch = "戌" Then
                Return "天德"
            End If
            If targetBranch = "亥" Then
                Return "天狗"
            End If
        End If
        ' For 寅, targets 子 and 丑 lie ten and eleven steps ahead and get 天狗 and 百越.
        If baseBranch = "寅" Then
            If targetBranch = "子" Then
                Return "天狗"
            End If
            If targetBranch = "丑" Then
                Return "百越"
            End If
            If targetBranch = "寅" Then
                Return "太岁"
            End If
            If targetBranch = "卯" Then
                Return "太阳"
            End If
            If targetBranch = "辰" Then
                Return "驿马"
            End If
            If targetBranch = "巳" Then
                Return "太阴"
            End If
            If targetBranch = "午" Then
                Return "五鬼"
            End If
            If targetBranch = "未" Then
                Return "小耗"
            End If
            If targetBranch = "申" Then
                Return "大耗"
            End If
            If targetBranch = "酉" Then
                Return "紫微"
            End If
            If targetBranch = "戌" Then
                Return "白虎"
            End If
            If targetBranch = "亥" Then
                Return "天德"
            End If
        End If
        If baseBranch = "卯" Then
            If targetBranch = "子" Then
                Return "天德"
            End If
            If targetBranch = "丑" Then
                Return "天狗"
            End If
            If targetBranch = "寅" Then
                Return "百越"
            End If
            If targetBranch = "卯" Then
                Return "太岁"
            End If
            If targetBranch = "辰" Then
                Return "太阳"
            End If
            If targetBranch = "巳" Then
                Return "驿马"
            End If
            If targetBranch = "午" Then
                Return "太阴"
            End If
            If targetBranch = "未" Then
                Return "五鬼"
            End If
            If targetBranch = "申" Then
                Return "小耗"
            End If
            If targetBranch = "酉" Then
                Return "大耗"
            End If
            If targetBranch = "戌" Then
                Return "紫微"
            End If
            If targetBranch = "亥" Then
                Return "白虎"
            End If
        End If
        If baseBranch = "辰" Then
            If targetBranch = "子" Then
                Return "白虎"
            End If
            If targetBranch = "丑" Then
                Return "天德"
            End If
            If targetBranch = "寅" Then
                Return "天狗"
            End If
            If targetBranch = "卯" Then
                Return "百越"
            End If
            If targetBranch = "辰" Then
                Return "太岁"
            End If
            If targetBranch = "巳" Then
                Return "太阳"
            End If
            If targetBranch = "午" Then
                Return "驿马"
            End If
            If targetBranch = "未" Then
                Return "太阴"
            End If
            If targetBranch = "申" Then
                Return "五鬼"
            End If
            If targetBranch = "酉" Then
                Return "小耗"
            End If
            If targetBranch = "戌" Then
                Return "大耗"
            End If
            If targetBranch = "亥" Then
                Return "紫微"
            End If
        End If
        ' Example: from 巳 to 子 is seven steps (午未申酉戌亥子), which gives 紫微.
        If baseBranch = "巳" Then
            If targetBranch = "子" Then
                Return "紫微"
            End If
            If targetBranch = "丑" Then
                Return "白虎"
            End If
            If targetBranch = "寅" Then
                Return "天德"
            End If
            If targetBranch = "卯" Then
                Return "天狗"
            End If
            If targetBranch = "辰" Then
                Return "百越"
            End If
            If targetBranch = "巳" Then
                Return "太岁"
            End If
            If targetBranch = "午" Then
                Return "太阳"
            End If
            If targetBranch = "未" Then
                Return "驿马"
            End If
            If targetBranch = "申" Then
                Return "太阴"
            End If
            If targetBranch = "酉" Then
                Return "五鬼"
            End If
            If targetBranch = "戌" Then
                Return "小耗"
            End If
            If targetBranch = "亥" Then
                Return "大耗"
            End If
        End If
        If baseBranch = "午" Then
            If targetBranch = "子" Then
                Return "大耗"
            End If
            If targetBranch = "丑" Then
                Return "紫微"
            End If
            If targetBranch = "寅" Then
                Return "白虎"
            End If
            If targetBranch = "卯" Then
                Return "天德"
            End If
            If targetBranch = "辰" Then
                Return "天狗"
            End If
            If targetBranch = "巳" Then
                Return "百越"
            End If
            If targetBranch = "午" Then
                Return "太岁"
            End If
            If targetBranch = "未" Then
                Return "太阳"
            End If
            If targetBranch = "申" Then
                Return "驿马"
            End If
            If targetBranch = "酉" Then
                Return "太阴"
            End If
            If targetBranch = "戌" Then
                Return "五鬼"
            End If
            If targetBranch = "亥" Then
                Return "小耗"
            End If
        End If
        If baseBranch = "未" Then
            If targetBranch = "子" Then
                Return "小耗"
            End If
            If targetBranch = "丑" Then
                Return "大耗"
            End If
            If targetBranch = "寅" Then
                Return "紫微"
            End If
            If targetBranch = "卯" Then
                Return "白虎"
            End If
            If targetBranch = "辰" Then
                Return "天德"
            End If
            If targetBranch = "巳" Then
                Return "天狗"
            End If
            If targetBranch = "午" Then
                Return "百越"
            End If
            If targetBranch = "未" Then
                Return "太岁"
            End If
            If targetBranch = "申" Then
                Return "太阳"
            End If
            If targetBranch = "酉" Then
                Return "驿马"
            End If
            If targetBranch = "戌" Then
                Return "太阴"
            End If
            If targetBranch = "亥" Then
                Return "五鬼"
            End If
        End If
        ' From 申, target 寅 is six steps ahead (酉戌亥子丑寅), which gives 大耗.
        If baseBranch = "申" Then
            If targetBranch = "子" Then
                Return "五鬼"
            End If
            If targetBranch = "丑" Then
                Return "小耗"
            End If
            If targetBranch = "寅" Then
                Return "大耗"
            End If
            If targetBranch = "卯" Then
                Return "紫微"
            End If
            If targetBranch = "辰" Then
                Return "白虎"
            End If
            If targetBranch = "巳" Then
                Return "天德"
            End If
            If targetBranch = "午" Then
                Return "天狗"
            End If
            If targetBranch = "未" Then
                Return "百越"
            End If
            If targetBranch = "申" Then
                Return "太岁"
            End If
            If targetBranch = "酉" Then
                Return "太阳"
            End If
            If targetBranch = "戌" Then
                Return "驿马"
            End If
            If targetBranch = "亥" Then
                Return "太阴"
            End If
        End If
        If baseBranch = "酉" Then
            If targetBranch = "子" Then
                Return "太阴"
            End If
            If targetBranch = "丑" Then
                Return "五鬼"
            End If
            If targetBranch = "寅" Then
                Return "小耗"
            End If
            If targetBranch = "卯" Then
                Return "大耗"
            End If
            If targetBranch = "辰" Then
                Return "紫微"
            End If
            If targetBranch = "巳" Then
                Return "白虎"
            End If
            If targetBranch = "午" Then
                Return "天德"
            End If
            If targetBranch = "未" Then
                Return "天狗"
            End If
            If targetBranch = "申" Then
                Return "百越"
            End If
            If targetBranch = "酉" Then
                Return "太岁"
            End If
            If targetBranch = "戌" Then
                Return "太阳"
            End If
            If targetBranch = "亥" Then
                Return "驿马"
            End If
        End If
        If baseBranch = "戌" Then
            If targetBranch = "子" Then
                Return "驿马"
            End If
            If targetBranch = "丑" Then
                Return "太阴"
            End If
            If targetBranch = "寅" Then
                Return "五鬼"
            End If
            If targetBranch = "卯" Then
                Return "小耗"
            End If
            If targetBranch = "辰" Then
                Return "大耗"
            End If
            If targetBranch = "巳" Then
                Return "紫微"
            End If
            If targetBranch = "午" Then
                Return "白虎"
            End If
            If targetBranch = "未" Then
                Return "天德"
            End If
            If targetBranch = "申" Then
                Return "天狗"
            End If
            If targetBranch = "酉" Then
                Return "百越"
            End If
            If targetBranch = "戌" Then
                Return "太岁"
            End If
            If targetBranch = "亥" Then
                Return "太阳"
            End If
        End If
        ' For 亥 the distance wraps past the end of the order: 子 is one step ahead and gives 太阳.
        If baseBranch = "亥" Then
            If targetBranch = "子" Then
                Return "太阳"
            End If
            If targetBranch = "丑" Then
                Return "驿马"
            End If
            If targetBranch = "寅" Then
                Return "太阴"
            End If
            If targetBranch = "卯" Then
                Return "五鬼"
            End If
            If targetBranch = "辰" Then
                Return "小耗"
            End If
            If targetBranch = "巳" Then
                Return "大耗"
            End If
            If targetBranch = "午" Then
                Return "紫微"
            End If
            If targetBranch = "未" Then
                Return "白虎"
            End If
            If targetBranch = "申" Then
                Return "天德"
            End If
            If targetBranch = "酉" Then
                Return "天狗"
            End If
            If targetBranch = "戌" Then
                Return "百越"
            End If
            If targetBranch = "亥" Then
                Return "太岁"
            End If
        End If
        ' Reached only when either argument is not one of the twelve branch characters, such as an
        ' empty string or Nothing. Callers then get an empty name instead of an error.
        Return ""
    End Function
End Module
