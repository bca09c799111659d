''' <summary>
''' Rates each of a chart's ten gods by how often its stem appears and how well the month and day
''' branches support it. ComputeYearPillarScores clears all shared output through ResetCounters,
''' then works through every stem: it finds the stem's god, counts visible and hidden occurrences,
''' and calls EvaluateInteraction. That call hands back its strength only through the shared
''' InteractionScore field, so the field has to be read right after the call. The results are left
''' in ElementScores and the ElementTally fields for other code to read. MaxOfFour, MaxOfFive and
''' MaxOfTen each return the largest of their arguments.
''' </summary>
Module StemBranchRules
#Region "神煞"
    Public SlotFlags(4) As Boolean
    Public IsCalculated As Boolean
    Public StatusText As String
    ''' <summary>
    ''' InteractionScore is the only way EvaluateInteraction reports its strength. ResetCounters
    ''' zeroes ElementTally21 to 50 and ComputeYearPillarScores fills them. Neither method touches
    ''' ElementTally20.
    ''' </summary>
    Public InteractionScore, ElementTally20, ElementTally21, ElementTally22, _
    ElementTally23, ElementTally24, ElementTally25, ElementTally26, ElementTally27, ElementTally28, ElementTally29, ElementTally30, ElementTally31, ElementTally32, ElementTally33, ElementTally34, ElementTally35, ElementTally36, ElementTally37, ElementTally38, _
    ElementTally39, ElementTally40, ElementTally41, ElementTally42, ElementTally43, ElementTally44, ElementTally45, ElementTally46, ElementTally47, ElementTally48, ElementTally49, ElementTally50 As Short '重复代码需要的变量
    Public Const RuleScore00 As Short = 16 '计算代码的行数
    Public Const RuleScore01 As Short = 11 '计算代码的行数
    Public Const RuleScore02 As Short = 15 '计算代码的行数
    Public Const RuleScore03 As Short = 10 '计算代码的行数
    Public Const RuleScore04 As Short = 7 '计算代码的行数
    Public Const RuleScore05 As Short = 5 '计算代码的行数
    Public Const RuleScore06 As Short = 5 '计算代码的行数
    Public Const RuleScore07 As Short = 4 '计算代码的行数
    Public Const RuleScore08 As Short = 2 '计算代码的行数
    Public Const RuleScore09 As Short = 14 '计算代码的行数
    Public Const RuleScore10 As Short = 8 '计算代码的行数
    Public Const RuleScore11 As Short = 14 '计算代码的行数
    Public Const RuleScore12 As Short = 6 '计算代码的行数
    Public Const RuleScore13 As Short = 14 '计算代码的行数
    Public Const RuleScore14 As Short = 5 '计算代码的行数
    Public Const RuleScore15 As Short = 3 '计算代码的行数
    Public Const RuleScore16 As Short = 1 '计算代码的行数
    Public Const RuleScore17 As Short = 1 '计算代码的行数
    ''' <summary>
    ''' Indexed 1 to 10 by god position, in the same order as the gods array in
    ''' ComputeYearPillarScores. Index 0 is never written here.
    ''' </summary>
    Public ElementScores(10) As Short '7重复代码用的数组
    Public StemSlots(3) As String '21排序命令用的字符串
    Public BranchSlots(3) As String '21排序命令用的字符串
    Public HiddenStemSlots(3) As String '21排序命令用的字符串
    Public TenGodSlots(3) As String '21排序命令用的字符串
    ''' <summary>
    ''' Scores 14 when both branches are in the stem group's narrow set, and 7 for a single
    ''' supporting branch or one of the group's other listed branches. It scores 3 for the remaining
    ''' listed branches. Returns True with 14 or 7 and False with 3. Example: 丙 with 巳 and 午 gives
    ''' 14, 丙 with 卯 and 子 gives 7, and 丙 with 子 gives 3.
    ''' </summary>
    Public Function EvaluateInteraction(ByRef stem As String, ByRef branch As String, ByRef otherBranch As String) As Boolean
        If (stem = "甲" Or stem = "乙") Then
            If ((branch = "亥" Or branch = "寅" Or branch = "卯") And (otherBranch = "亥" Or otherBranch = "寅" Or otherBranch = "卯")) Then
                InteractionScore = 14
                Return True
            ElseIf ((branch = "亥" Or branch = "子" Or branch = "寅" Or branch = "卯") And (otherBranch <> "亥" And otherBranch <> "寅" And otherBranch <> "卯")) Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "辰" Or branch = "未") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "丑" Or branch = "巳" Or branch = "午" Or branch = "申" Or branch = "酉" Or branch = "戌") Then
                InteractionScore = 3
                Return False
            End If
        End If
        If (stem = "丙" Or stem = "丁") Then
            If ((branch = "寅" Or branch = "巳" Or branch = "午") And (otherBranch = "寅" Or otherBranch = "巳" Or otherBranch = "午")) Then
                InteractionScore = 14
                Return True
                '墓
            ElseIf ((branch = "寅" Or branch = "卯" Or branch = "巳" Or branch = "午") And (otherBranch <> "寅" And otherBranch <> "巳" And otherBranch <> "午")) Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "戌" Or branch = "未") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "亥" Or branch = "辰" Or branch = "子" Or branch = "申" Or branch = "酉" Or branch = "丑") Then
                InteractionScore = 3
                Return False
            End If
        End If
        '墓
        If (stem = "戊" Or stem = "己") Then
            ' For 戊 and 己 the narrow and wide sets are the same four branches, so the 14 and 7
            ' cases differ only in whether otherBranch is inside that set.
            If ((branch = "戌" Or branch = "未" Or branch = "巳" Or branch = "午") And (otherBranch = "戌" Or otherBranch = "未" Or otherBranch = "巳" Or otherBranch = "午")) Then
                InteractionScore = 14
                Return True
            ElseIf ((branch = "戌" Or branch = "未" Or branch = "巳" Or branch = "午") And (otherBranch <> "戌" And otherBranch <> "未" And otherBranch <> "巳" And otherBranch <> "午")) Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "丑" Or branch = "辰") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "亥" Or branch = "子" Or branch = "申" Or branch = "酉" Or branch = "寅" Or branch = "卯") Then
                InteractionScore = 3
                Return False
            End If
        End If
        '墓
        If (stem = "庚" Or stem = "辛") Then
            If ((branch = "申" Or branch = "酉") And (otherBranch = "申" Or otherBranch = "酉")) Then
                InteractionScore = 14
                Return True
            ElseIf ((branch = "申" Or branch = "酉") And (otherBranch <> "申" And otherBranch <> "酉")) Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "戌") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "未" Or branch = "辰" Or branch = "丑") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "亥" Or branch = "子" Or branch = "寅" Or branch = "卯" Or branch = "巳" Or branch = "午") Then
                InteractionScore = 3
                Return False
            End If
        End If
        '墓
        If (stem = "壬" Or stem = "癸") Then
            If ((branch = "亥" Or branch = "子" Or branch = "申") And (otherBranch = "亥" Or otherBranch = "子" Or otherBranch = "申")) Then
                InteractionScore = 14
                Return True
            ElseIf ((branch = "亥" Or branch = "子" Or branch = "申" Or branch = "酉") And (otherBranch <> "亥" And otherBranch <> "子" And otherBranch <> "申")) Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "辰" Or branch = "丑") Then
                InteractionScore = 7
                Return True
            ElseIf (branch = "戌" Or branch = "未" Or branch = "寅" Or branch = "卯" Or branch = "巳" Or branch = "午") Then
                InteractionScore = 3
                Return False
            End If
        End If
        ' Reached for a stem outside 甲 to 癸, or for a branch combination that no test matched. In
        ' that case InteractionScore keeps the value it had before the call.
        Return False
    End Function
    ''' <summary>
    ''' Clears every field that ComputeYearPillarScores writes, so each chart starts from zero. The
    ''' order of the assignments has no effect.
    ''' </summary>
    Public Sub ResetCounters()
        ElementTally23 = 0
        ElementTally22 = 0
        ElementTally24 = 0
        ElementTally21 = 0
        ElementTally25 = 0
        ElementTally28 = 0
        ElementTally27 = 0
        ElementTally29 = 0
        ElementTally26 = 0
        ElementTally30 = 0
        ElementTally33 = 0
        ElementTally32 = 0
        ElementTally34 = 0
        ElementTally31 = 0
        ElementTally35 = 0
        ElementTally38 = 0
        ElementTally37 = 0
        ElementTally39 = 0
        ElementTally36 = 0
        ElementTally40 = 0
        ElementTally43 = 0
        ElementTally42 = 0
        ElementTally44 = 0
        ElementTally41 = 0
        ElementTally45 = 0
        ElementTally48 = 0
        ElementTally47 = 0
        ElementTally49 = 0
        ElementTally46 = 0
        ElementTally50 = 0
        ' Only indices 1 to 10, the god positions, are cleared.
        For index As Short = 1 To 10
            ElementScores(index) = 0
        Next
    End Sub

    ''' <summary>
    ''' Tallies each ten god of the day stem PillarNames(5). Its own tally counts the year, month
    ''' and hour stems and the main hidden stem of the four branches; its hidden tally counts the
    ''' other hidden stems of the branches; its strength is the InteractionScore of its stem against
    ''' the month and day branches (14, 7 or 3), or 0 when the god is nowhere in the chart; and
    ''' ElementScores holds tally times strength. Gods follow the FourPillarsChart order 官 杀 伤 食 才
    ''' 财 印 枭 比 劫. LifeStageCalculator.InitializeTables must have run for this chart.
    ''' </summary>
    Public Sub ComputeYearPillarScores()
        ' The empty first entry shifts the gods to indices 1 to 10, so Array.IndexOf yields the
        ' array slot directly. A relation missing from the list gives -1, and the tallies(god)
        ' read below then throws IndexOutOfRangeException.
        Dim gods() As String = {"", "官", "杀", "伤", "食", "才", "财", "印", "枭", "比", "劫"}
        Dim tallies(10), hiddenTallies(10), strengths(10) As Short
        ResetCounters()
        For stemIndex As Short = 1 To 10
            Dim stem As String = BaziChart.HeavenlyStems(stemIndex)
            Dim god As Integer = Array.IndexOf(gods, BaziChart.GetTenGodRelation(BaziChart.PillarNames(5), stem))
            ' The day stem PillarNames(5) is the reference for every relation and is not counted
            ' itself.
            If BaziChart.PillarNames(1) = stem Then tallies(god) += 1
            If BaziChart.PillarNames(3) = stem Then tallies(god) += 1
            If BaziChart.PillarNames(7) = stem Then tallies(god) += 1
            ' Rows 0 to 3 cover all four branches, so a stem that appears in two branches is
            ' counted twice.
            For row As Short = 0 To 3
                If LifeStageCalculator.PillarBranches(row, 1) = stem Then tallies(god) += 1
                If LifeStageCalculator.PillarBranches(row, 0) = stem Then hiddenTallies(god) += 1
                If LifeStageCalculator.PillarBranches(row, 2) = stem Then hiddenTallies(god) += 1
            Next
            ' A god found only among hidden stems still gets a strength, but its ElementScores
            ' entry stays 0 because only the visible tally is multiplied. An absent god keeps the
            ' array's default strength of 0.
            If tallies(god) + hiddenTallies(god) > 0 Then
                ' The Boolean result is discarded and only the InteractionScore side effect is
                ' used. PillarNames(4) and PillarNames(6) supply the month and day branches.
                EvaluateInteraction(stem, BaziChart.PillarNames(4), BaziChart.PillarNames(6))
                strengths(god) = InteractionScore
            End If
            ' Example: a god seen twice among visible stems with strength 7 scores 2 × 7 = 14, and
            ' one seen once with strength 14 also scores 14.
            ElementScores(god) = tallies(god) * strengths(god)
        Next
        ' Visible tallies go into ElementTally21 to 30, and each hidden tally goes into the field
        ' ten above its god's tally field. Strengths go into ElementTally41 to 50, in the field
        ' each line names.
        ElementTally23 = tallies(1) : ElementTally33 = hiddenTallies(1) : ElementTally43 = strengths(1)
        ElementTally22 = tallies(2) : ElementTally32 = hiddenTallies(2) : ElementTally42 = strengths(2)
        ElementTally27 = tallies(3) : ElementTally37 = hiddenTallies(3) : ElementTally45 = strengths(3)
        ElementTally29 = tallies(4) : ElementTally39 = hiddenTallies(4) : ElementTally48 = strengths(4)
        ElementTally26 = tallies(5) : ElementTally36 = hiddenTallies(5) : ElementTally46 = strengths(5)
        ElementTally30 = tallies(6) : ElementTally40 = hiddenTallies(6) : ElementTally50 = strengths(6)
        ElementTally24 = tallies(7) : ElementTally34 = hiddenTallies(7) : ElementTally44 = strengths(7)
        ElementTally21 = tallies(8) : ElementTally31 = hiddenTallies(8) : ElementTally41 = strengths(8)
        ElementTally25 = tallies(9) : ElementTally35 = hiddenTallies(9) : ElementTally47 = strengths(9)
        ElementTally28 = tallies(10) : ElementTally38 = hiddenTallies(10) : ElementTally49 = strengths(10)
    End Sub

    ''' <summary>
    ''' Because the test is &lt;=, later equal values replace earlier ones, which gives the same
    ''' result either way. Example: (3, 9, 2, 9) returns 9. The ByRef arguments are only read.
    ''' </summary>
    Public Function MaxOfFour(ByRef value1 As Short, ByRef value2 As Short, ByRef value3 As Short, ByRef value4 As Short) As Short
        MaxOfFour = value1
        If MaxOfFour <= value2 Then MaxOfFour = value2
        If MaxOfFour <= value3 Then MaxOfFour = value3
        If MaxOfFour <= value4 Then MaxOfFour = value4
    End Function
    ''' <summary>
    ''' Same rule as MaxOfFour over five arguments, so it returns the largest.
    ''' </summary>
    Public Function MaxOfFive(ByRef value1 As Short, ByRef value2 As Short, ByRef value3 As Short, ByRef value4 As Short, ByRef value5 As Short) As Short
        MaxOfFive = value1
        If MaxOfFive <= value2 Then MaxOfFive = value2
        If MaxOfFive <= value3 Then MaxOfFive = value3
        If MaxOfFive <= value4 Then MaxOfFive = value4
        If MaxOfFive <= value5 Then MaxOfFive = value5
    End Function
    ''' <summary>
    ''' The same scan over ten values; for example, (5, 14, 0, 0, 0, 0, 0, 0, 0, 14) returns 14.
    ''' </summary>
    Public Function MaxOfTen(ByRef value1 As Short, ByRef value2 As Short, ByRef value3 As Short, ByRef value4 As Short, ByRef value5 As Short, ByRef value6 As Short, ByRef value7 As Short, ByRef value8 As Short, ByRef value9 As Short, ByRef value10 As Short) As Short
        MaxOfTen = value1
        If MaxOfTen <= value2 Then MaxOfTen = value2
        If MaxOfTen <= value3 Then MaxOfTen = value3
        If MaxOfTen <= value4 Then MaxOfTen = value4
        If MaxOfTen <= value5 Then MaxOfTen = value5
        If MaxOfTen <= value6 Then MaxOfTen = value6
        If MaxOfTen <= value7 Then MaxOfTen = value7
        If MaxOfTen <= value8 Then MaxOfTen = value8
        If MaxOfTen <= value9 Then MaxOfTen = value9
        If MaxOfTen <= value10 Then MaxOfTen = value10
    End Function
#End Region
End Module
