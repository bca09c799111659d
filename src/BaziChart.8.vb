' Maps one earthly branch and one heavenly stem to one of twelve spirit names by nested string
' comparison. The outer tests pick the branch, from 子 to 亥. The inner tests pick the stem, from 甲
' to 癸. Each of the 120 combinations returns a fixed name at once. Input that matches no pair,
' including text with stray spaces or extra characters, passes through every block and yields an
' empty string, so callers must read "" as no mapping rather than as a name. The module holds no
' state, so calls are independent and may come in any order.
Partial Module BaziChart
    ''' <summary>
    ''' Each argument must be exactly one of the single-character literals below. Matching uses the
    ''' VB string = operator, so a Nothing argument counts as an empty string, matches nothing and
    ''' ends at the final return. For example, ("寅", "甲") fails the 子 and 丑 tests, enters the 寅
    ''' block and returns "太岁" from its first stem test.
    ''' </summary>
    Public Function GetSpiritName2(branch As String, stem As String) As String
        ' A branch block returns only when a stem matches. If the branch matches but the stem is
        ' unknown, control leaves the block and runs the remaining branch tests, which all fail,
        ' so ("子", "X") still reaches the empty return. In this block the ten stems give ten
        ' different names, and 官符 and 朱雀 never appear.
        If (branch = "子") Then
            ' Every block tests the stems in the same order, 甲 乙 丙 丁 戊 己 庚 辛 壬 癸, so a given stem
            ' sits at the same position in each block. This makes it easy to check one stem's
            ' column across all branches when editing an entry.
            If (stem = "甲") Then
                Return "丧门"
            End If
            If (stem = "乙") Then
                Return "六合"
            End If
            If (stem = "丙") Then
                Return "小耗"
            End If
            If (stem = "丁") Then
                Return "大耗"
            End If
            If (stem = "戊") Then
                Return "吊客"
            End If
            If (stem = "己") Then
                Return "青龙"
            End If
            If (stem = "庚") Then
                Return "白虎"
            End If
            If (stem = "辛") Then
                Return "贵神"
            End If
            If (stem = "壬") Then
                Return "病符"
            End If
            If (stem = "癸") Then
                Return "太岁"
            End If
        End If
        ' Like every branch block, 丑 maps its ten stems to ten distinct names. Here 六合 and 大耗 are
        ' the two names it cannot produce.
        If (branch = "丑") Then
            If (stem = "甲") Then
                Return "青龙"
            End If
            If (stem = "乙") Then
                Return "丧门"
            End If
            If (stem = "丙") Then
                Return "官符"
            End If
            If (stem = "丁") Then
                Return "小耗"
            End If
            If (stem = "戊") Then
                Return "贵神"
            End If
            If (stem = "己") Then
                Return "太岁"
            End If
            If (stem = "庚") Then
                Return "朱雀"
            End If
            If (stem = "辛") Then
                Return "白虎"
            End If
            If (stem = "壬") Then
                Return "吊客"
            End If
            If (stem = "癸") Then
                Return "病符"
            End If
        End If
        ' 寅 never yields 丧门 or 小耗, and its 甲 entry is the one that returns 太岁.
        If (branch = "寅") Then
            If (stem = "甲") Then
                Return "太岁"
            End If
            If (stem = "乙") Then
                Return "青龙"
            End If
            If (stem = "丙") Then
                Return "六合"
            End If
            If (stem = "丁") Then
                Return "官符"
            End If
            If (stem = "戊") Then
                Return "白虎"
            End If
            If (stem = "己") Then
                Return "病符"
            End If
            If (stem = "庚") Then
                Return "大耗"
            End If
            If (stem = "辛") Then
                Return "朱雀"
            End If
            If (stem = "壬") Then
                Return "贵神"
            End If
            If (stem = "癸") Then
                Return "吊客"
            End If
        End If
        ' 卯 leaves out 青龙 and 官符, so no stem paired with 卯 produces either of them.
        If (branch = "卯") Then
            If (stem = "甲") Then
                Return "病符"
            End If
            If (stem = "乙") Then
                Return "太岁"
            End If
            If (stem = "丙") Then
                Return "丧门"
            End If
            If (stem = "丁") Then
                Return "六合"
            End If
            If (stem = "戊") Then
                Return "朱雀"
            End If
            If (stem = "己") Then
                Return "吊客"
            End If
            If (stem = "庚") Then
                Return "小耗"
            End If
            If (stem = "辛") Then
                Return "大耗"
            End If
            If (stem = "壬") Then
                Return "白虎"
            End If
            If (stem = "癸") Then
                Return "贵神"
            End If
        End If
        ' 辰 and 未 are the two branches for which no stem returns 太岁. 六合 is also absent from this
        ' block.
        If (branch = "辰") Then
            If (stem = "甲") Then
                Return "吊客"
            End If
            If (stem = "乙") Then
                Return "病符"
            End If
            If (stem = "丙") Then
                Return "青龙"
            End If
            If (stem = "丁") Then
                Return "丧门"
            End If
            If (stem = "戊") Then
                Return "大耗"
            End If
            If (stem = "己") Then
                Return "贵神"
            End If
            If (stem = "庚") Then
                Return "官符"
            End If
            If (stem = "辛") Then
                Return "小耗"
            End If
            If (stem = "壬") Then
                Return "朱雀"
            End If
            If (stem = "癸") Then
                Return "白虎"
            End If
        End If
        ' 巳 never returns 丧门 or 病符. For example, ("巳", "丙") fails five branch tests, enters this
        ' block and returns 太岁 at the third stem test.
        If (branch = "巳") Then
            If (stem = "甲") Then
                Return "贵神"
            End If
            If (stem = "乙") Then
                Return "吊客"
            End If
            If (stem = "丙") Then
                Return "太岁"
            End If
            If (stem = "丁") Then
                Return "青龙"
            End If
            If (stem = "戊") Then
                Return "小耗"
            End If
            If (stem = "己") Then
                Return "白虎"
            End If
            If (stem = "庚") Then
                Return "六合"
            End If
            If (stem = "辛") Then
                Return "官符"
            End If
            If (stem = "壬") Then
                Return "大耗"
            End If
            If (stem = "癸") Then
                Return "朱雀"
            End If
        End If
        ' 午 omits 吊客 and 青龙, and 丁 is the stem that returns 太岁 here.
        If (branch = "午") Then
            If (stem = "甲") Then
                Return "白虎"
            End If
            If (stem = "乙") Then
                Return "贵神"
            End If
            If (stem = "丙") Then
                Return "病符"
            End If
            If (stem = "丁") Then
                Return "太岁"
            End If
            If (stem = "戊") Then
                Return "官符"
            End If
            If (stem = "己") Then
                Return "朱雀"
            End If
            If (stem = "庚") Then
                Return "丧门"
            End If
            If (stem = "辛") Then
                Return "六合"
            End If
            If (stem = "壬") Then
                Return "小耗"
            End If
            If (stem = "癸") Then
                Return "大耗"
            End If
        End If
        ' 未 shares with 辰 the absence of 太岁 and also never returns 贵神.
        If (branch = "未") Then
            If (stem = "甲") Then
                Return "朱雀"
            End If
            If (stem = "乙") Then
                Return "白虎"
            End If
            If (stem = "丙") Then
                Return "吊客"
            End If
            If (stem = "丁") Then
                Return "病符"
            End If
            If (stem = "戊") Then
                Return "六合"
            End If
            If (stem = "己") Then
                Return "大耗"
            End If
            If (stem = "庚") Then
                Return "青龙"
            End If
            If (stem = "辛") Then
                Return "丧门"
            End If
            If (stem = "壬") Then
                Return "官符"
            End If
            If (stem = "癸") Then
                Return "小耗"
            End If
        End If
        ' 申 omits 白虎 and 病符, and pairing it with 庚 returns 太岁.
        If (branch = "申") Then
            If (stem = "甲") Then
                Return "大耗"
            End If
            If (stem = "乙") Then
                Return "朱雀"
            End If
            If (stem = "丙") Then
                Return "贵神"
            End If
            If (stem = "丁") Then
                Return "吊客"
            End If
            If (stem = "戊") Then
                Return "丧门"
            End If
            If (stem = "己") Then
                Return "小耗"
            End If
            If (stem = "庚") Then
                Return "太岁"
            End If
            If (stem = "辛") Then
                Return "青龙"
            End If
            If (stem = "壬") Then
                Return "六合"
            End If
            If (stem = "癸") Then
                Return "官符"
            End If
        End If
        ' 酉 omits 吊客 and 朱雀, and pairing it with 辛 returns 太岁.
        If (branch = "酉") Then
            If (stem = "甲") Then
                Return "小耗"
            End If
            If (stem = "乙") Then
                Return "大耗"
            End If
            If (stem = "丙") Then
                Return "白虎"
            End If
            If (stem = "丁") Then
                Return "贵神"
            End If
            If (stem = "戊") Then
                Return "青龙"
            End If
            If (stem = "己") Then
                Return "官符"
            End If
            If (stem = "庚") Then
                Return "病符"
            End If
            If (stem = "辛") Then
                Return "太岁"
            End If
            If (stem = "壬") Then
                Return "丧门"
            End If
            If (stem = "癸") Then
                Return "六合"
            End If
        End If
        ' 戌 omits 大耗 and 贵神, and pairing it with 戊 returns 太岁.
        If (branch = "戌") Then
            If (stem = "甲") Then
                Return "官符"
            End If
            If (stem = "乙") Then
                Return "小耗"
            End If
            If (stem = "丙") Then
                Return "朱雀"
            End If
            If (stem = "丁") Then
                Return "白虎"
            End If
            If (stem = "戊") Then
                Return "太岁"
            End If
            If (stem = "己") Then
                Return "六合"
            End If
            If (stem = "庚") Then
                Return "吊客"
            End If
            If (stem = "辛") Then
                Return "病符"
            End If
            If (stem = "壬") Then
                Return "青龙"
            End If
            If (stem = "癸") Then
                Return "丧门"
            End If
        End If
        ' 亥 is the last branch tested, so an unrecognised branch is known only after all twelve
        ' comparisons have failed. This block omits 小耗 and 白虎, and 壬 returns 太岁.
        If (branch = "亥") Then
            If (stem = "甲") Then
                Return "六合"
            End If
            If (stem = "乙") Then
                Return "官符"
            End If
            If (stem = "丙") Then
                Return "大耗"
            End If
            If (stem = "丁") Then
                Return "朱雀"
            End If
            If (stem = "戊") Then
                Return "病符"
            End If
            If (stem = "己") Then
                Return "丧门"
            End If
            If (stem = "庚") Then
                Return "贵神"
            End If
            If (stem = "辛") Then
                Return "吊客"
            End If
            If (stem = "壬") Then
                Return "太岁"
            End If
            If (stem = "癸") Then
                Return "青龙"
            End If
        End If
        ' Reached for an unknown branch, for an unknown stem under a known branch, or for Nothing.
        ' The empty string is the only result not drawn from the twelve names, so it serves as the
        ' not-found marker. No error is raised for bad input.
        Return ""
    End Function

End Module
