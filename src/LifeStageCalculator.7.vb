' Maps a single branch character to fixed lookups by plain string equality: a season, an animal,
' and two yes/no judgements of whether a branch favours an element character. Each function keeps
' no state and needs no call order. Any input outside a function's table gets an empty string or
' False. The two Boolean functions share the same favourable branch sets for 木, 火, 金 and 水 but
' differ for 土, so they can disagree for that element.
Partial Module LifeStageCalculator

    ''' <summary>
    ''' Returns True only when the branch is in the favourable set listed for the element. The
    ''' explicit False arms and the final Else give the same answer, so any unlisted pair, including
    ''' an unknown element, yields False. The ByRef arguments are only read.
    ''' </summary>
    Function IsElementStrong(ByRef element As String, ByRef branch As String) As Boolean
        If element = "木" And (branch = "亥" Or branch = "子" Or branch = "丑" Or branch = "寅" Or branch = "卯" Or branch = "辰") Then
            IsElementStrong = True
        ElseIf element = "木" And (branch = "巳" Or branch = "午" Or branch = "未" Or branch = "申" Or branch = "酉" Or branch = "戌") Then
            IsElementStrong = False
        ElseIf element = "火" And (branch = "寅" Or branch = "卯" Or branch = "辰" Or branch = "巳" Or branch = "午" Or branch = "未") Then
            IsElementStrong = True
        ElseIf element = "火" And (branch = "申" Or branch = "酉" Or branch = "戌" Or branch = "亥" Or branch = "子" Or branch = "丑") Then
            IsElementStrong = False
        ElseIf element = "土" And (branch = "戌" Or branch = "丑" Or branch = "巳" Or branch = "午" Or branch = "未" Or branch = "辰") Then
            IsElementStrong = True
        ElseIf element = "土" And (branch = "申" Or branch = "寅" Or branch = "酉" Or branch = "亥" Or branch = "子" Or branch = "卯") Then
            IsElementStrong = False
        ElseIf element = "金" And (branch = "未" Or branch = "申" Or branch = "酉" Or branch = "戌") Then
            IsElementStrong = True
        ElseIf element = "金" And (branch = "亥" Or branch = "子" Or branch = "丑" Or branch = "寅" Or branch = "卯" Or branch = "辰" Or branch = "巳" Or branch = "午") Then
            IsElementStrong = False
        ElseIf element = "水" And (branch = "申" Or branch = "酉" Or branch = "丑" Or branch = "亥" Or branch = "子") Then
            IsElementStrong = True
        ElseIf element = "水" And (branch = "戌" Or branch = "寅" Or branch = "卯" Or branch = "辰" Or branch = "巳" Or branch = "午" Or branch = "未") Then
            IsElementStrong = False
        Else
            IsElementStrong = False
        End If
    End Function

    Function GetSeason(ByRef branch As String) As String
        ' The four If blocks test disjoint three-branch groups, so at most one assignment runs.
        ' For example, 辰 matches only the first group and returns 春, while any other text keeps
        ' this empty default.
        GetSeason = ""
        If branch = "寅" Or branch = "卯" Or branch = "辰" Then
            GetSeason = "春"
        End If
        If branch = "巳" Or branch = "午" Or branch = "未" Then
            GetSeason = "夏"
        End If
        If branch = "申" Or branch = "酉" Or branch = "戌" Then
            GetSeason = "秋"
        End If
        If branch = "子" Or branch = "丑" Or branch = "亥" Then
            GetSeason = "冬"
        End If
    End Function

    Function GetZodiacAnimal(ByRef branch As String) As String
        ' Each of the twelve branch characters has its own If, and the values are distinct, so at
        ' most one matches; unmatched input returns this empty string.
        GetZodiacAnimal = ""
        If branch = "子" Then
            GetZodiacAnimal = "鼠"
        End If
        If branch = "丑" Then
            GetZodiacAnimal = "牛"
        End If
        If branch = "寅" Then
            GetZodiacAnimal = "虎"
        End If
        If branch = "卯" Then
            GetZodiacAnimal = "兔"
        End If
        If branch = "辰" Then
            GetZodiacAnimal = "龙"
        End If
        If branch = "巳" Then
            GetZodiacAnimal = "蛇"
        End If
        If branch = "午" Then
            GetZodiacAnimal = "马"
        End If
        If branch = "未" Then
            GetZodiacAnimal = "羊"
        End If
        If branch = "申" Then
            GetZodiacAnimal = "猴"
        End If
        If branch = "酉" Then
            GetZodiacAnimal = "鸡"
        End If
        If branch = "戌" Then
            GetZodiacAnimal = "狗"
        End If
        If branch = "亥" Then
            GetZodiacAnimal = "猪"
        End If
    End Function

    ''' <summary>
    ''' Each clause requires one specific element, so at most one clause can match whatever the
    ''' branch. Any other pair, such as 土 with 巳 or an unknown element, falls to the Else and
    ''' returns False.
    ''' </summary>
    Function IsBranchSupportingElement(ByRef branch As String, ByRef element As String) As Boolean
        If (branch = "亥" Or branch = "子" Or branch = "卯" Or branch = "寅" Or branch = "丑" Or branch = "辰") And element = "木" Then
            IsBranchSupportingElement = True
        ElseIf (branch = "寅" Or branch = "卯" Or branch = "辰" Or branch = "巳" Or branch = "午" Or branch = "未") And element = "火" Then
            IsBranchSupportingElement = True
        ElseIf (branch = "未" Or branch = "申" Or branch = "酉" Or branch = "戌") And element = "金" Then
            IsBranchSupportingElement = True
        ElseIf (branch = "申" Or branch = "酉" Or branch = "丑" Or branch = "亥" Or branch = "子") And element = "水" Then
            IsBranchSupportingElement = True
        ElseIf (branch = "丑" Or branch = "辰" Or branch = "戌" Or branch = "未") And element = "土" Then
            IsBranchSupportingElement = True
        Else
            IsBranchSupportingElement = False
        End If
    End Function

End Module
