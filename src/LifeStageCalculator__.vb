' Maps a Chinese stem or element, paired with a branch, to a stage label by checking fixed tables
' of string pairs. GetTwelveStage takes a stem and gives one of twelve single-character labels.
' GetElementPhase takes an element and gives one of four two- or one-character phase labels. Both
' return an empty string when no table entry matches, so callers must handle "" as "no stage".
Partial Module LifeStageCalculator
    ''' <summary>
    ''' Across the twelve tests, each of the ten stems is paired with all twelve branches exactly
    ''' once. So for any valid stem and branch exactly one branch of the ElseIf chain matches, and
    ''' the order of the tests does not change the result. For 甲, 丙, 戊, 庚 and 壬 the labels advance
    ''' forward through the branch order (甲 goes 亥, 子, 丑, and so on). The other stems run backward
    ''' (乙 goes 午, 巳, 辰, and so on). The parameters are ByRef but never written.
    ''' </summary>
    Public Function GetTwelveStage(ByRef stem As String, ByRef branch As String) As String
        ' Stays empty when the stem or branch is not one of the listed characters, including
        ' Nothing or "".
        Dim result As String = ""
        ' Each test lists all ten stems once. And/Or do not short-circuit, so every comparison
        ' runs, which is harmless because comparisons have no side effects.
        If (((((((((((stem = "甲") And (branch = "亥")) Or ((stem = "乙") And (branch = "午"))) Or ((stem = "丙") And (branch = "寅"))) Or ((stem = "丁") And (branch = "酉"))) Or ((stem = "戊") And (branch = "寅"))) Or ((stem = "己") And (branch = "酉"))) Or ((stem = "庚") And (branch = "巳"))) Or ((stem = "辛") And (branch = "子"))) Or ((stem = "壬") And (branch = "申"))) Or ((stem = "癸") And (branch = "卯"))) Then
            result = "长"
        ElseIf (((((((((((stem = "甲") And (branch = "子")) Or ((stem = "乙") And (branch = "巳"))) Or ((stem = "丙") And (branch = "卯"))) Or ((stem = "丁") And (branch = "申"))) Or ((stem = "戊") And (branch = "卯"))) Or ((stem = "己") And (branch = "申"))) Or ((stem = "庚") And (branch = "午"))) Or ((stem = "辛") And (branch = "亥"))) Or ((stem = "壬") And (branch = "酉"))) Or ((stem = "癸") And (branch = "寅"))) Then
            result = "沐"
        ElseIf (((((((((((stem = "甲") And (branch = "丑")) Or ((stem = "乙") And (branch = "辰"))) Or ((stem = "丙") And (branch = "辰"))) Or ((stem = "丁") And (branch = "未"))) Or ((stem = "戊") And (branch = "辰"))) Or ((stem = "己") And (branch = "未"))) Or ((stem = "庚") And (branch = "未"))) Or ((stem = "辛") And (branch = "戌"))) Or ((stem = "壬") And (branch = "戌"))) Or ((stem = "癸") And (branch = "丑"))) Then
            result = "冠"
        ElseIf (((((((((((stem = "甲") And (branch = "寅")) Or ((stem = "乙") And (branch = "卯"))) Or ((stem = "丙") And (branch = "巳"))) Or ((stem = "丁") And (branch = "午"))) Or ((stem = "戊") And (branch = "巳"))) Or ((stem = "己") And (branch = "午"))) Or ((stem = "庚") And (branch = "申"))) Or ((stem = "辛") And (branch = "酉"))) Or ((stem = "壬") And (branch = "亥"))) Or ((stem = "癸") And (branch = "子"))) Then
            result = "临"
        ElseIf (((((((((((stem = "甲") And (branch = "卯")) Or ((stem = "乙") And (branch = "寅"))) Or ((stem = "丙") And (branch = "午"))) Or ((stem = "丁") And (branch = "巳"))) Or ((stem = "戊") And (branch = "午"))) Or ((stem = "己") And (branch = "巳"))) Or ((stem = "庚") And (branch = "酉"))) Or ((stem = "辛") And (branch = "申"))) Or ((stem = "壬") And (branch = "子"))) Or ((stem = "癸") And (branch = "亥"))) Then
            ' Example: stem 丙 with branch 午 fails the first four tests and matches here, giving
            ' "帝".
            result = "帝"
        ElseIf (((((((((((stem = "甲") And (branch = "辰")) Or ((stem = "乙") And (branch = "丑"))) Or ((stem = "丙") And (branch = "未"))) Or ((stem = "丁") And (branch = "辰"))) Or ((stem = "戊") And (branch = "未"))) Or ((stem = "己") And (branch = "辰"))) Or ((stem = "庚") And (branch = "戌"))) Or ((stem = "辛") And (branch = "未"))) Or ((stem = "壬") And (branch = "丑"))) Or ((stem = "癸") And (branch = "戌"))) Then
            result = "衰"
        ElseIf (((((((((((stem = "甲") And (branch = "巳")) Or ((stem = "乙") And (branch = "子"))) Or ((stem = "丙") And (branch = "申"))) Or ((stem = "丁") And (branch = "卯"))) Or ((stem = "戊") And (branch = "申"))) Or ((stem = "己") And (branch = "卯"))) Or ((stem = "庚") And (branch = "亥"))) Or ((stem = "辛") And (branch = "午"))) Or ((stem = "壬") And (branch = "寅"))) Or ((stem = "癸") And (branch = "酉"))) Then
            result = "病"
        ElseIf (((((((((((stem = "甲") And (branch = "午")) Or ((stem = "乙") And (branch = "亥"))) Or ((stem = "丙") And (branch = "酉"))) Or ((stem = "丁") And (branch = "寅"))) Or ((stem = "戊") And (branch = "酉"))) Or ((stem = "己") And (branch = "寅"))) Or ((stem = "庚") And (branch = "子"))) Or ((stem = "辛") And (branch = "巳"))) Or ((stem = "壬") And (branch = "卯"))) Or ((stem = "癸") And (branch = "申"))) Then
            result = "死"
        ElseIf (((((((((((stem = "甲") And (branch = "未")) Or ((stem = "乙") And (branch = "戌"))) Or ((stem = "丙") And (branch = "戌"))) Or ((stem = "丁") And (branch = "丑"))) Or ((stem = "戊") And (branch = "戌"))) Or ((stem = "己") And (branch = "丑"))) Or ((stem = "庚") And (branch = "丑"))) Or ((stem = "辛") And (branch = "辰"))) Or ((stem = "壬") And (branch = "辰"))) Or ((stem = "癸") And (branch = "未"))) Then
            result = "墓"
        ElseIf (((((((((((stem = "甲") And (branch = "申")) Or ((stem = "乙") And (branch = "酉"))) Or ((stem = "丙") And (branch = "亥"))) Or ((stem = "丁") And (branch = "子"))) Or ((stem = "戊") And (branch = "亥"))) Or ((stem = "己") And (branch = "子"))) Or ((stem = "庚") And (branch = "寅"))) Or ((stem = "辛") And (branch = "卯"))) Or ((stem = "壬") And (branch = "巳"))) Or ((stem = "癸") And (branch = "午"))) Then
            result = "绝"
        ElseIf (((((((((((stem = "甲") And (branch = "酉")) Or ((stem = "乙") And (branch = "申"))) Or ((stem = "丙") And (branch = "子"))) Or ((stem = "丁") And (branch = "亥"))) Or ((stem = "戊") And (branch = "子"))) Or ((stem = "己") And (branch = "亥"))) Or ((stem = "庚") And (branch = "卯"))) Or ((stem = "辛") And (branch = "寅"))) Or ((stem = "壬") And (branch = "午"))) Or ((stem = "癸") And (branch = "巳"))) Then
            result = "胎"
        ElseIf (((((((((((stem = "甲") And (branch = "戌")) Or ((stem = "乙") And (branch = "未"))) Or ((stem = "丙") And (branch = "丑"))) Or ((stem = "丁") And (branch = "戌"))) Or ((stem = "戊") And (branch = "丑"))) Or ((stem = "己") And (branch = "戌"))) Or ((stem = "庚") And (branch = "辰"))) Or ((stem = "辛") And (branch = "丑"))) Or ((stem = "壬") And (branch = "未"))) Or ((stem = "癸") And (branch = "辰"))) Then
            result = "养"
        End If
        ' Returns the single label found above, or "" when no pair matched.
        Return result
    End Function

    ''' <summary>
    ''' Only four phases are covered, so most element and branch pairs fall through to "". Example:
    ''' 火 with 子 returns "".
    ''' </summary>
    Public Function GetElementPhase(ByRef element As String, ByRef branch As String) As String
        ' Four independent If blocks follow rather than an ElseIf chain. A later match would
        ' overwrite an earlier one. In the shown tables no element and branch pair appears in two
        ' blocks, so at most one block sets the result.
        Dim result As String = ""
        ' Only 金, 火, 木 and 水 have a 长生 entry. 土 never gets this label.
        If ((element = "金") And (branch = "巳")) Or ((element = "火") And (branch = "寅")) Or ((element = "木") And (branch = "亥")) Or ((element = "水") And (branch = "申")) Then
            result = "长生"
        End If
        ' 土 is treated apart from the others: any of 辰, 戌, 丑 or 未 yields 旺. For example, 火 with 午
        ' also lands here.
        If ((element = "金") And (branch = "酉")) Or ((element = "火") And (branch = "午")) Or ((element = "木") And (branch = "卯")) Or ((element = "水") And (branch = "子")) Or ((element = "土") And ((((branch = "辰") Or (branch = "戌")) Or (branch = "丑")) Or (branch = "未"))) Then
            result = "旺"
        End If
        ' 土 has no entry in this table or the next one, so for 土 only 旺 or "" can result.
        If ((element = "金") And (branch = "子")) Or ((element = "火") And (branch = "酉")) Or ((element = "木") And (branch = "午")) Or ((element = "水") And (branch = "卯")) Then
            result = "死"
        End If
        If ((element = "金") And (branch = "丑")) Or ((element = "火") And (branch = "戌")) Or ((element = "木") And (branch = "未")) Or ((element = "水") And (branch = "辰")) Then
            result = "墓"
        End If
        ' Returns the label from whichever block matched, or "" when none did.
        Return result
    End Function
End Module
