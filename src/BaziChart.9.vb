' Provides two lookups over the twelve earthly branches. CombineBranches treats two branches as
' positions on the 子-to-亥 cycle and returns the branch at their summed position. GetStemName turns
' a branch into a heavenly stem name by offsetting the branch's index with StemValueA and reading
' HeavenlyStems. GetStemName relies on module state outside these functions: it calls
' SetStemValueA with PillarNames(1) before it reads StemValueA, so that call must stay ahead of
' the formula. CombineBranches returns an empty string whenever either argument is not one of the
' twelve branch characters it tests.
Partial Module BaziChart

    ''' <summary>
    ''' Works as modular addition. Number the branches 子=1 through 亥=12; the result is the branch at
    ''' (first + second) mod 12, with 0 read as 亥. So 亥 acts as the identity, and swapping the two
    ''' arguments gives the same answer. Example: 丑(2) with 辰(5) gives 7, which is 午. Also, 戌(11)
    ''' with 卯(4) gives 15 mod 12 = 3, which is 寅.
    ''' </summary>
    Public Function CombineBranches(ByVal firstBranch As String, ByVal secondBranch As String) As String
        ' Stays empty unless both arguments match. A second branch that matches none of a row's
        ' ElseIf tests falls through every one and leaves this empty value.
        Dim result As String = ""
        ' Each outer test selects a row whose results step forward one branch per column. The row
        ' for 子 shifts every second branch forward by one position, so 寅 becomes 卯 and 丑 wraps to
        ' 寅.
        If firstBranch = "子" Then
            ' Columns are tested from 寅 round to 丑 rather than from 子. The order has no effect on
            ' the result because each test is an exact string match.
            If secondBranch = "寅" Then
                result = "卯"
            ElseIf secondBranch = "卯" Then
                result = "辰"
            ElseIf secondBranch = "辰" Then
                result = "巳"
            ElseIf secondBranch = "巳" Then
                result = "午"
            ElseIf secondBranch = "午" Then
                result = "未"
            ElseIf secondBranch = "未" Then
                result = "申"
            ElseIf secondBranch = "申" Then
                result = "酉"
            ElseIf secondBranch = "酉" Then
                result = "戌"
            ElseIf secondBranch = "戌" Then
                result = "亥"
            ElseIf secondBranch = "亥" Then
                result = "子"
            ElseIf secondBranch = "子" Then
                result = "丑"
            ElseIf secondBranch = "丑" Then
                result = "寅"
            End If
        ElseIf firstBranch = "丑" Then
            ' 丑 shifts the second branch forward two positions, so 寅 becomes 辰 and 子 becomes 寅.
            If secondBranch = "寅" Then
                result = "辰"
            ElseIf secondBranch = "卯" Then
                result = "巳"
            ElseIf secondBranch = "辰" Then
                result = "午"
            ElseIf secondBranch = "巳" Then
                result = "未"
            ElseIf secondBranch = "午" Then
                result = "申"
            ElseIf secondBranch = "未" Then
                result = "酉"
            ElseIf secondBranch = "申" Then
                result = "戌"
            ElseIf secondBranch = "酉" Then
                result = "亥"
            ElseIf secondBranch = "戌" Then
                result = "子"
            ElseIf secondBranch = "亥" Then
                result = "丑"
            ElseIf secondBranch = "子" Then
                result = "寅"
            ElseIf secondBranch = "丑" Then
                result = "卯"
            End If
        ElseIf firstBranch = "寅" Then
            ' 寅 shifts by three positions; 寅 paired with itself gives 巳.
            If secondBranch = "寅" Then
                result = "巳"
            ElseIf secondBranch = "卯" Then
                result = "午"
            ElseIf secondBranch = "辰" Then
                result = "未"
            ElseIf secondBranch = "巳" Then
                result = "申"
            ElseIf secondBranch = "午" Then
                result = "酉"
            ElseIf secondBranch = "未" Then
                result = "戌"
            ElseIf secondBranch = "申" Then
                result = "亥"
            ElseIf secondBranch = "酉" Then
                result = "子"
            ElseIf secondBranch = "戌" Then
                result = "丑"
            ElseIf secondBranch = "亥" Then
                result = "寅"
            ElseIf secondBranch = "子" Then
                result = "卯"
            ElseIf secondBranch = "丑" Then
                result = "辰"
            End If
        ElseIf firstBranch = "卯" Then
            If secondBranch = "寅" Then
                result = "午"
            ElseIf secondBranch = "卯" Then
                result = "未"
            ElseIf secondBranch = "辰" Then
                result = "申"
            ElseIf secondBranch = "巳" Then
                result = "酉"
            ElseIf secondBranch = "午" Then
                result = "戌"
            ElseIf secondBranch = "未" Then
                result = "亥"
            ElseIf secondBranch = "申" Then
                result = "子"
            ElseIf secondBranch = "酉" Then
                result = "丑"
            ElseIf secondBranch = "戌" Then
                result = "寅"
            ElseIf secondBranch = "亥" Then
                result = "卯"
            ElseIf secondBranch = "子" Then
                result = "辰"
            ElseIf secondBranch = "丑" Then
                result = "巳"
            End If
        ElseIf firstBranch = "辰" Then
            If secondBranch = "寅" Then
                result = "未"
            ElseIf secondBranch = "卯" Then
                result = "申"
            ElseIf secondBranch = "辰" Then
                result = "酉"
            ElseIf secondBranch = "巳" Then
                result = "戌"
            ElseIf secondBranch = "午" Then
                result = "亥"
            ElseIf secondBranch = "未" Then
                result = "子"
            ElseIf secondBranch = "申" Then
                result = "丑"
            ElseIf secondBranch = "酉" Then
                result = "寅"
            ElseIf secondBranch = "戌" Then
                result = "卯"
            ElseIf secondBranch = "亥" Then
                result = "辰"
            ElseIf secondBranch = "子" Then
                result = "巳"
            ElseIf secondBranch = "丑" Then
                result = "午"
            End If
        ElseIf firstBranch = "巳" Then
            If secondBranch = "寅" Then
                result = "申"
            ElseIf secondBranch = "卯" Then
                result = "酉"
            ElseIf secondBranch = "辰" Then
                result = "戌"
            ElseIf secondBranch = "巳" Then
                result = "亥"
            ElseIf secondBranch = "午" Then
                result = "子"
            ElseIf secondBranch = "未" Then
                result = "丑"
            ElseIf secondBranch = "申" Then
                result = "寅"
            ElseIf secondBranch = "酉" Then
                result = "卯"
            ElseIf secondBranch = "戌" Then
                result = "辰"
            ElseIf secondBranch = "亥" Then
                result = "巳"
            ElseIf secondBranch = "子" Then
                result = "午"
            ElseIf secondBranch = "丑" Then
                result = "未"
            End If
        ElseIf firstBranch = "午" Then
            If secondBranch = "寅" Then
                result = "酉"
            ElseIf secondBranch = "卯" Then
                result = "戌"
            ElseIf secondBranch = "辰" Then
                result = "亥"
            ElseIf secondBranch = "巳" Then
                result = "子"
            ElseIf secondBranch = "午" Then
                result = "丑"
            ElseIf secondBranch = "未" Then
                result = "寅"
            ElseIf secondBranch = "申" Then
                result = "卯"
            ElseIf secondBranch = "酉" Then
                result = "辰"
            ElseIf secondBranch = "戌" Then
                result = "巳"
            ElseIf secondBranch = "亥" Then
                result = "午"
            ElseIf secondBranch = "子" Then
                result = "未"
            ElseIf secondBranch = "丑" Then
                result = "申"
            End If
        ElseIf firstBranch = "未" Then
            If secondBranch = "寅" Then
                result = "戌"
            ElseIf secondBranch = "卯" Then
                result = "亥"
            ElseIf secondBranch = "辰" Then
                result = "子"
            ElseIf secondBranch = "巳" Then
                result = "丑"
            ElseIf secondBranch = "午" Then
                result = "寅"
            ElseIf secondBranch = "未" Then
                result = "卯"
            ElseIf secondBranch = "申" Then
                result = "辰"
            ElseIf secondBranch = "酉" Then
                result = "巳"
            ElseIf secondBranch = "戌" Then
                result = "午"
            ElseIf secondBranch = "亥" Then
                result = "未"
            ElseIf secondBranch = "子" Then
                result = "申"
            ElseIf secondBranch = "丑" Then
                result = "酉"
            End If
        ElseIf firstBranch = "申" Then
            ' 申 shifts by nine positions and wraps past 亥: 卯 at 4 plus 9 is 13, which lands on 子.
            If secondBranch = "寅" Then
                result = "亥"
            ElseIf secondBranch = "卯" Then
                result = "子"
            ElseIf secondBranch = "辰" Then
                result = "丑"
            ElseIf secondBranch = "巳" Then
                result = "寅"
            ElseIf secondBranch = "午" Then
                result = "卯"
            ElseIf secondBranch = "未" Then
                result = "辰"
            ElseIf secondBranch = "申" Then
                result = "巳"
            ElseIf secondBranch = "酉" Then
                result = "午"
            ElseIf secondBranch = "戌" Then
                result = "未"
            ElseIf secondBranch = "亥" Then
                result = "申"
            ElseIf secondBranch = "子" Then
                result = "酉"
            ElseIf secondBranch = "丑" Then
                result = "戌"
            End If
        ElseIf firstBranch = "酉" Then
            If secondBranch = "寅" Then
                result = "子"
            ElseIf secondBranch = "卯" Then
                result = "丑"
            ElseIf secondBranch = "辰" Then
                result = "寅"
            ElseIf secondBranch = "巳" Then
                result = "卯"
            ElseIf secondBranch = "午" Then
                result = "辰"
            ElseIf secondBranch = "未" Then
                result = "巳"
            ElseIf secondBranch = "申" Then
                result = "午"
            ElseIf secondBranch = "酉" Then
                result = "未"
            ElseIf secondBranch = "戌" Then
                result = "申"
            ElseIf secondBranch = "亥" Then
                result = "酉"
            ElseIf secondBranch = "子" Then
                result = "戌"
            ElseIf secondBranch = "丑" Then
                result = "亥"
            End If
        ElseIf firstBranch = "戌" Then
            If secondBranch = "寅" Then
                result = "丑"
            ElseIf secondBranch = "卯" Then
                result = "寅"
            ElseIf secondBranch = "辰" Then
                result = "卯"
            ElseIf secondBranch = "巳" Then
                result = "辰"
            ElseIf secondBranch = "午" Then
                result = "巳"
            ElseIf secondBranch = "未" Then
                result = "午"
            ElseIf secondBranch = "申" Then
                result = "未"
            ElseIf secondBranch = "酉" Then
                result = "申"
            ElseIf secondBranch = "戌" Then
                result = "酉"
            ElseIf secondBranch = "亥" Then
                result = "戌"
            ElseIf secondBranch = "子" Then
                result = "亥"
            ElseIf secondBranch = "丑" Then
                result = "子"
            End If
        ElseIf firstBranch = "亥" Then
            ' 亥 is position 12, a full turn of the cycle, so every second branch maps to itself.
            If secondBranch = "寅" Then
                result = "寅"
            ElseIf secondBranch = "卯" Then
                result = "卯"
            ElseIf secondBranch = "辰" Then
                result = "辰"
            ElseIf secondBranch = "巳" Then
                result = "巳"
            ElseIf secondBranch = "午" Then
                result = "午"
            ElseIf secondBranch = "未" Then
                result = "未"
            ElseIf secondBranch = "申" Then
                result = "申"
            ElseIf secondBranch = "酉" Then
                result = "酉"
            ElseIf secondBranch = "戌" Then
                result = "戌"
            ElseIf secondBranch = "亥" Then
                result = "亥"
            ElseIf secondBranch = "子" Then
                result = "子"
            ElseIf secondBranch = "丑" Then
                result = "丑"
            End If
        Else
            ' Any first argument outside the twelve branch characters ends here with an empty
            ' result. No second-branch test is made in that case.
            result = ""
        End If
        ' Returns by assigning to the function name, which behaves the same as Return result.
        CombineBranches = result
    End Function
    ''' <summary>
    ''' Maps a branch to a heavenly stem. It takes the branch's index from GetBranchIndex, offsets
    ''' it by StemValueA, and wraps the sum into the range 1 to 10.
    ''' </summary>
    Public Function GetStemName(ByVal branch As String) As String
        Dim branchIndex As Integer = GetBranchIndex(branch)
        ' Placed before the formula below, which reads StemValueA. The chosen stem therefore
        ' depends on PillarNames(1) as well as on the branch argument.
        SetStemValueA(PillarNames(1))
        ' Indices 1 and 2 are moved past 12 to 13 and 14, so counting starts at index 3 and those
        ' two come last. For example, index 1 becomes 13, giving 13 - 3 = 10 steps from the start
        ' instead of -2.
        If branchIndex = 1 Then
            branchIndex = 13
        End If
        If branchIndex = 2 Then
            branchIndex = 14
        End If
        ' Subtracting 3 makes index 3 the zero offset before StemValueA is added. Example:
        ' branchIndex 5 with StemValueA 7 gives (5 - 3 + 7) Mod 10 = 9. Branch index 1, now 13,
        ' with StemValueA 7 gives 17 Mod 10 = 7.
        Dim stemIndex As Integer = (branchIndex - 3 + StemValueA) Mod 10
        ' A sum that is a multiple of ten gives 0, which is turned into 10. That keeps the index
        ' within 1 to 10 for non-negative sums. Example: branchIndex 3 with StemValueA 10 gives 10
        ' Mod 10 = 0, read as 10.
        If stemIndex = 0 Then
            stemIndex = 10
        End If
        ' Reads HeavenlyStems by a 1-based index from 1 to 10, so the array must hold an entry at
        ' index 10.
        Dim stemName As String = HeavenlyStems(stemIndex)
        GetStemName = stemName
    End Function
End Module
