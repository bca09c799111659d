Partial Module LifeStageCalculator
    ''' <summary>
    ''' Returns True only for the five branches in a stem's True arm; any other pair, including
    ''' unknown stems or branches, returns False.
    ''' </summary>
    Public Function IsStemBranchPair(ByRef stem As String, ByRef branch As String) As Boolean
        ' Each True set is five consecutive branches of the twelve-branch cycle, e.g. 甲 takes 亥
        ' through 卯, and the paired False arm lists the other seven.
        If ((stem = "甲") And ((branch = "亥") Or (branch = "子") Or (branch = "丑") Or (branch = "寅") Or (branch = "卯"))) Then
            ' Stem 甲 with branch 子 returns here. No pair can match two arms, because each stem's
            ' True and False sets are disjoint and no stem appears in two arm pairs, so arm order
            ' never changes the result.
            Return True
        ElseIf ((stem = "甲") And ((branch = "辰") Or (branch = "巳") Or (branch = "午") Or (branch = "未") Or (branch = "申") Or (branch = "酉") Or (branch = "戌"))) Then
            ' Returns the same value the final Else would, so for 甲 the result rests only on the
            ' True set above.
            Return False
        ElseIf (((stem = "丙") Or (stem = "戊")) And ((branch = "寅") Or (branch = "卯") Or (branch = "辰") Or (branch = "巳") Or (branch = "午"))) Then
            ' 丙 and 戊 share one window, 寅 through 午, which is also 乙's window below.
            Return True
        ElseIf (((stem = "丙") Or (stem = "戊")) And ((branch = "亥") Or (branch = "子") Or (branch = "丑") Or (branch = "未") Or (branch = "申") Or (branch = "酉") Or (branch = "戌"))) Then
            Return False
        ElseIf ((stem = "庚") And ((branch = "巳") Or (branch = "午") Or (branch = "未") Or (branch = "申") Or (branch = "酉"))) Then
            ' 庚's window, 巳 through 酉, is reused by 丁 and 己.
            Return True
        ElseIf ((stem = "庚") And ((branch = "亥") Or (branch = "子") Or (branch = "丑") Or (branch = "寅") Or (branch = "卯") Or (branch = "辰") Or (branch = "戌"))) Then
            Return False
        ElseIf ((stem = "壬") And ((branch = "申") Or (branch = "酉") Or (branch = "戌") Or (branch = "亥") Or (branch = "子"))) Then
            ' 壬's window, 申 through 子, wraps from 亥 back to 子, as 甲's does.
            Return True
        ElseIf ((stem = "壬") And ((branch = "巳") Or (branch = "午") Or (branch = "丑") Or (branch = "寅") Or (branch = "卯") Or (branch = "辰") Or (branch = "未"))) Then
            Return False
        ElseIf ((stem = "乙") And ((branch = "午") Or (branch = "巳") Or (branch = "辰") Or (branch = "卯") Or (branch = "寅"))) Then
            ' These branches are written in descending cycle order, 午 back to 寅, but form the same
            ' set as 丙's; for example, 乙 with 巳 returns True.
            Return True
        ElseIf ((stem = "乙") And ((branch = "申") Or (branch = "酉") Or (branch = "戌") Or (branch = "亥") Or (branch = "子") Or (branch = "丑") Or (branch = "未"))) Then
            Return False
        ElseIf (((stem = "丁") Or (stem = "己")) And ((branch = "酉") Or (branch = "申") Or (branch = "未") Or (branch = "午") Or (branch = "巳"))) Then
            Return True
        ElseIf (((stem = "丁") Or (stem = "己")) And ((branch = "寅") Or (branch = "卯") Or (branch = "戌") Or (branch = "亥") Or (branch = "子") Or (branch = "丑") Or (branch = "辰"))) Then
            Return False
        ElseIf ((stem = "辛") And ((branch = "子") Or (branch = "亥") Or (branch = "戌") Or (branch = "酉") Or (branch = "申"))) Then
            ' 辛 takes 申 through 子, the same five as 壬, so the ten stems use only four distinct
            ' windows.
            Return True
        ElseIf ((stem = "辛") And ((branch = "寅") Or (branch = "卯") Or (branch = "辰") Or (branch = "巳") Or (branch = "午") Or (branch = "丑") Or (branch = "未"))) Then
            Return False
        ElseIf ((stem = "癸") And ((branch = "卯") Or (branch = "寅") Or (branch = "丑") Or (branch = "子") Or (branch = "亥"))) Then
            ' 癸 takes 亥 through 卯, the same five as 甲.
            Return True
        ElseIf ((stem = "癸") And ((branch = "申") Or (branch = "酉") Or (branch = "辰") Or (branch = "巳") Or (branch = "午") Or (branch = "戌") Or (branch = "未"))) Then
            Return False
        Else
            ' Any other stem text, or a branch outside the twelve, ends here; the ByRef arguments
            ' are only read.
            Return False
        End If
    End Function
End Module
