''' <summary>
''' Builds four display strings of feng shui directions from chart data held elsewhere: the
''' peach-blossom position, the literary-star position, the childbirth avoidance directions and the
''' yearly gua. Initialize runs the four builders in turn. Each builder reads BaziChart fields
''' (PillarNames(2), LunarBirthYear, Gender2) or AlmanacNotes.BaseYear and writes only its own
''' public field, so they share no state and their order does not matter. BaziChart must be filled
''' before Initialize is called. Two lookup functions map an earthly branch to a direction or to a
''' peach-blossom branch.
''' </summary>
Module FengShuiInfo
    ''' <summary>
    ''' 桃花方位
    ''' </summary>
    Public PeachBlossomText As String
    ''' <summary>
    ''' 文昌方
    ''' </summary>
    Public LiteraryStarText As String
    ''' <summary>
    ''' 避忌方
    ''' </summary>
    Public ChildbirthAvoidanceText As String

    ''' <summary>
    ''' 游年卦
    ''' </summary>
    Public YearlyGuaText As String

    ''' <summary>
    ''' 计算全部方位信息
    ''' </summary>
    Public Sub Initialize()
        ' Each builder overwrites its field rather than appending to a previous run, so calling
        ' Initialize again after the chart changes refreshes all four texts.
        ComputePeachBlossomPosition()
        ComputeLiteraryStarPosition()
        BuildChildbirthAvoidanceText()
        BuildYearlyGuaText()
    End Sub
    ''' <summary>
    ''' 桃花方位
    ''' </summary>
    Public Sub ComputePeachBlossomPosition()
        ' If PillarNames(2) holds "午", it falls in the 寅午戌 group and the text becomes "桃花位在卯".
        PeachBlossomText = "桃花位在" & GetPeachBlossomBranch(BaziChart.PillarNames(2))
    End Sub
    ''' <summary>
    ''' 桃花（咸池）地支：StarRules reads the symbolic stars of the three-harmony groups off this table.
    ''' </summary>
    Public Function GetPeachBlossomBranch(ByRef branch As String) As String
        ' The four groups share no branch, so at most one of the Ifs below matches and their order
        ' does not matter.
        GetPeachBlossomBranch = ""
        ' Each group of three branches leads to one direction. A branch in no group gives "", so
        ' only the "桃花位在" prefix is printed.
        If branch = "寅" Or branch = "午" Or branch = "戌" Then
            GetPeachBlossomBranch = "卯"
        End If
        If branch = "申" Or branch = "子" Or branch = "辰" Then
            GetPeachBlossomBranch = "酉"
        End If

        If branch = "亥" Or branch = "卯" Or branch = "未" Then
            GetPeachBlossomBranch = "子"
        End If

        If branch = "巳" Or branch = "酉" Or branch = "丑" Then
            GetPeachBlossomBranch = "午"
        End If
    End Function
    ''' <summary>
    ''' 文昌方
    ''' </summary>
    Public Sub ComputeLiteraryStarPosition()
        LiteraryStarText = "文昌位在"
        ' Only the last character of the lunar year decides the direction. For example, 1984 ends
        ' in "4" and gives 东南. Digits 6 and 8 both give 西南, and 7 and 9 both give 西方. Every digit
        ' 0–9 has a case, so a numeric year always gets a direction.
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "4" Then
            LiteraryStarText = LiteraryStarText & "东南"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "5" Then
            LiteraryStarText = LiteraryStarText & "南方"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "6" Then
            LiteraryStarText = LiteraryStarText & "西南"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "8" Then
            LiteraryStarText = LiteraryStarText & "西南"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "7" Then
            LiteraryStarText = LiteraryStarText & "西方"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "9" Then
            LiteraryStarText = LiteraryStarText & "西方"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "0" Then
            LiteraryStarText = LiteraryStarText & "西北"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "1" Then
            LiteraryStarText = LiteraryStarText & "北方"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "2" Then
            LiteraryStarText = LiteraryStarText & "东北"
        End If
        If Right(CStr(BaziChart.LunarBirthYear), 1) = "3" Then
            LiteraryStarText = LiteraryStarText & "东方"
        End If
    End Sub
    ''' <summary>
    ''' 方位
    ''' </summary>
    Public Function GetDirectionForBranch(ByRef branch As String) As String
        ' Maps twelve branches onto eight directions: 子, 卯, 午 and 酉 each own a cardinal direction,
        ' and the corner directions take two branches each. Any other input returns "".
        Dim direction As String = ""
        If branch = "子" Then direction = "北方"

        If branch = "丑" Then direction = "东北"
        If branch = "寅" Then direction = "东北"
        If branch = "卯" Then direction = "东方"

        If branch = "辰" Then direction = "东南"
        If branch = "巳" Then direction = "东南"
        If branch = "午" Then direction = "南方"

        If branch = "未" Then direction = "西南"
        If branch = "申" Then direction = "西南"
        If branch = "酉" Then direction = "西方"

        If branch = "戌" Then direction = "西北"
        If branch = "亥" Then direction = "西北"

        Return direction
    End Function

    ''' <summary>
    ''' 避忌方
    ''' </summary>
    Public Sub BuildChildbirthAvoidanceText()
        ' Only the exact value "女" builds the text; "男", an empty string or anything else leaves
        ' it "". The list of years is fixed at 2002–2021. Each year is paired with its branch in
        ' the twelve-branch cycle starting from 午 for 2002, and the years are printed in rows of
        ' five, with continuation rows indented by eight spaces.
        If BaziChart.Gender2 = "女" Then
            ChildbirthAvoidanceText = "求子息避忌方位：睡房门和床位不要位于以下方位。太岁方：" & GetDirectionForBranch(BaziChart.PillarNames(2)) & "。" & vbCrLf &
                "流年方：2002年" & GetDirectionForBranch("午") & "，2003年" & GetDirectionForBranch("未") & "，2004年" & GetDirectionForBranch("申") & "，2005年" & GetDirectionForBranch("酉") & "，2006年" & GetDirectionForBranch("戌") & "。" & vbCrLf &
                Space(8) & "2007年" & GetDirectionForBranch("亥") & "，2008年" & GetDirectionForBranch("子") & "，2009年" & GetDirectionForBranch("丑") & "，2010年" & GetDirectionForBranch("寅") & "，2011年" & GetDirectionForBranch("卯") & "。" & vbCrLf &
                Space(8) & "2012年" & GetDirectionForBranch("辰") & "，2013年" & GetDirectionForBranch("巳") & "，2014年" & GetDirectionForBranch("午") & "，2015年" & GetDirectionForBranch("未") & "，2016年" & GetDirectionForBranch("申") & "。" & vbCrLf &
                Space(8) & "2017年" & GetDirectionForBranch("酉") & "，2018年" & GetDirectionForBranch("戌") & "，2019年" & GetDirectionForBranch("亥") & "，2020年" & GetDirectionForBranch("子") & "，2021年" & GetDirectionForBranch("丑") & "。"
        Else
            ChildbirthAvoidanceText = ""
        End If
    End Sub

    ''' <summary>
    ''' 游年卦
    ''' </summary>
    Public Function GetGuaNumber(ByRef gender As String, ByRef birthYear As Short) As Short
        Dim guaNumber As Short

        If gender = "男" Then
            ' Men count down from 2000 and women count up from 2000 plus 6. Both results are then
            ' folded into 1..9 by stepping by 9. For a birth year of 1984, a man gets 16 → 7. A
            ' woman gets -16+6 = -10 → -1 → 8.
            guaNumber = 2000 - birthYear

            ' Repeated subtraction stands in for a modulo. At most one of the two loops in each
            ' branch does any work, depending on the sign of the starting value.
            While (guaNumber > 9)
                guaNumber = guaNumber - 9
            End While

            While (guaNumber <= 0)
                guaNumber = guaNumber + 9
            End While
        End If

        If gender = "女" Then
            guaNumber = birthYear - 2000 + 6

            While (guaNumber > 9)
                guaNumber = guaNumber - 9
            End While

            While (guaNumber <= 0)
                guaNumber = guaNumber + 9
            End While
        End If

        ' A gender other than "男" or "女" leaves guaNumber at its Short default of 0.
        Return guaNumber
    End Function

    ''' <summary>
    ''' 游年卦
    ''' </summary>
    Public Sub BuildYearlyGuaText()
        ' Starting empty means an out-of-range gua number, such as the 0 returned for an
        ' unrecognised gender, leaves the text blank.
        YearlyGuaText = ""
        ' Reads the birth year from AlmanacNotes.BaseYear, while the 文昌 direction uses
        ' BaziChart.LunarBirthYear.
        Dim guaNumber As Short = GetGuaNumber(BaziChart.Gender2, AlmanacNotes.BaseYear)
        If guaNumber = 1 Then
            ' Each text names all eight directions exactly once, starting from 伏位 at the gua's own
            ' direction. It is split over two lines, with the second line indented by eight
            ' spaces.
            YearlyGuaText = YearlyGuaText & "游年卦：北方伏位，东北五鬼，东方天医，东南生气，" & vbCrLf &
                   Space(8) & "南方延年，西南绝命，西方祸害，西北六煞。"
        End If
        If guaNumber = 2 Then
            YearlyGuaText = YearlyGuaText & "游年卦：西南伏位，西方天医，西北延年，北方绝命，" & vbCrLf &
                    Space(8) & "东北生气，东方祸害，东南五鬼，南方六煞。"
        End If
        If guaNumber = 3 Then
            YearlyGuaText = YearlyGuaText & "游年卦：东方伏位，东南延年，南方生气，西南祸害，" & vbCrLf &
                    Space(8) & "西方绝命，西北五鬼，北方天医，东北六煞。"
        End If
        If guaNumber = 4 Then
            YearlyGuaText = YearlyGuaText & "游年卦：东南伏位，南方天医，西南五鬼，西方六煞，" & vbCrLf &
                    Space(8) & "西北祸害，北方生气，东北绝命，东方延年。"
        End If
        ' The 5 text is not a table of its own. Women get the same text as 8, with 伏位 in the 东北,
        ' and men get the same text as 2, with 伏位 in the 西南.
        If guaNumber = 5 Then
            '女
            If BaziChart.Gender2 = "女" Then
                YearlyGuaText = YearlyGuaText & "游年卦：东北伏位，东方六煞，东南绝命，南方祸害，" & vbCrLf &
                    Space(8) & "西南生气，西方延年，西北天医，北方五鬼。"
            End If
            '男
            If BaziChart.Gender2 = "男" Then
                YearlyGuaText = YearlyGuaText & "游年卦：西南伏位，西方天医，西北延年，北方绝命，" & vbCrLf &
                  Space(8) & "东北生气，东方祸害，东南五鬼，南方六煞。"
            End If
        End If
        If guaNumber = 6 Then
            YearlyGuaText = YearlyGuaText & "游年卦：西北伏位，北方六煞，东北天医，东方五鬼，" & vbCrLf &
                    Space(8) & "东南祸害，南方绝命，西南延年，西方生气。"
        End If
        If guaNumber = 7 Then
            YearlyGuaText = YearlyGuaText & "游年卦：西方伏位，西北生气，北方祸害，东北延年，" & vbCrLf &
                   Space(8) & "东方绝命，东南六煞，南方五鬼，西南天医。"
        End If
        If guaNumber = 8 Then
            YearlyGuaText = YearlyGuaText & "游年卦：东北伏位，东方六煞，东南绝命，南方祸害，" & vbCrLf &
                   Space(8) & "西南生气，西方延年，西北天医，北方五鬼。"
        End If
        ' guaNumber holds a single value, so exactly one of these independent Ifs appends to the
        ' reset string for 1..9, and none appends otherwise.
        If guaNumber = 9 Then
            YearlyGuaText = YearlyGuaText & "游年卦：南方伏位，西南六煞，西方五鬼，西北绝命，" & vbCrLf &
                   Space(8) & "北方延年，东北祸害，东方生气，东南天医。"
        End If
    End Sub
End Module
