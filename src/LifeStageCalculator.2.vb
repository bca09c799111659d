' Classifies groups of Chinese earthly-branch characters and names the Five Elements character
' each group yields. IsThreeHarmony and GetTriadElement test the same four three-branch sets, so
' GetTriadElement returns a non-empty element exactly when IsThreeHarmony is True.
' IsDirectionalTriad tests four other sets, and GetPairElement maps five two-branch pairs. Every
' function compares literal strings without changing its ByRef arguments, so callers can call them
' in any order.
Partial Module LifeStageCalculator
    ''' <summary>
    ''' Returns True when the three arguments are some ordering of 子申辰, 巳酉丑, 亥卯未 or 寅午戌, for example
    ''' ("辰","子","申"). Repeated branches such as ("子","子","辰") and empty strings give False.
    ''' </summary>
    Public Function IsThreeHarmony(ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        ' And binds tighter than Or, so each three-way And group is one ordering and all six
        ' orderings of every set are listed. Changing a set means editing all six clauses.
        If branch1 = "子" And branch2 = "申" And branch3 = "辰" Or branch1 = "子" And branch2 = "辰" And branch3 = "申" Or branch1 = "申" And branch2 = "子" And branch3 = "辰" Or branch1 = "申" And branch2 = "辰" And branch3 = "子" Or branch1 = "辰" And branch2 = "申" And branch3 = "子" Or branch1 = "辰" And branch2 = "子" And branch3 = "申" _
            Or branch1 = "巳" And branch2 = "丑" And branch3 = "酉" Or branch1 = "巳" And branch2 = "酉" And branch3 = "丑" Or branch1 = "酉" And branch2 = "丑" And branch3 = "巳" Or branch1 = "酉" And branch2 = "巳" And branch3 = "丑" Or branch1 = "丑" And branch2 = "巳" And branch3 = "酉" Or branch1 = "丑" And branch2 = "酉" And branch3 = "巳" _
            Or branch1 = "亥" And branch2 = "卯" And branch3 = "未" Or branch1 = "亥" And branch2 = "未" And branch3 = "卯" Or branch1 = "卯" And branch2 = "亥" And branch3 = "未" Or branch1 = "卯" And branch2 = "未" And branch3 = "亥" Or branch1 = "未" And branch2 = "卯" And branch3 = "亥" Or branch1 = "未" And branch2 = "亥" And branch3 = "卯" _
            Or branch1 = "寅" And branch2 = "午" And branch3 = "戌" Or branch1 = "寅" And branch2 = "戌" And branch3 = "午" Or branch1 = "午" And branch2 = "寅" And branch3 = "戌" Or branch1 = "午" And branch2 = "戌" And branch3 = "寅" Or branch1 = "戌" And branch2 = "午" And branch3 = "寅" Or branch1 = "戌" And branch2 = "寅" And branch3 = "午" Then
            IsThreeHarmony = True
        Else
            IsThreeHarmony = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same rule as IsThreeHarmony, but for the sets 亥子丑, 寅卯辰, 巳午未 and 申酉戌, so
    ''' ("午","巳","未") gives True. A group can't match both functions because no set is shared.
    ''' </summary>
    Public Function IsDirectionalTriad(ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As Boolean
        If branch1 = "子" And branch2 = "丑" And branch3 = "亥" Or branch1 = "子" And branch2 = "亥" And branch3 = "丑" Or branch1 = "丑" And branch2 = "子" And branch3 = "亥" Or branch1 = "丑" And branch2 = "亥" And branch3 = "子" Or branch1 = "亥" And branch2 = "丑" And branch3 = "子" Or branch1 = "亥" And branch2 = "子" And branch3 = "丑" _
            Or branch1 = "巳" And branch2 = "午" And branch3 = "未" Or branch1 = "巳" And branch2 = "未" And branch3 = "午" Or branch1 = "午" And branch2 = "未" And branch3 = "巳" Or branch1 = "午" And branch2 = "巳" And branch3 = "未" Or branch1 = "未" And branch2 = "午" And branch3 = "巳" Or branch1 = "未" And branch2 = "巳" And branch3 = "午" _
            Or branch1 = "寅" And branch2 = "卯" And branch3 = "辰" Or branch1 = "寅" And branch2 = "辰" And branch3 = "卯" Or branch1 = "卯" And branch2 = "寅" And branch3 = "辰" Or branch1 = "卯" And branch2 = "辰" And branch3 = "寅" Or branch1 = "辰" And branch2 = "寅" And branch3 = "卯" Or branch1 = "辰" And branch2 = "卯" And branch3 = "寅" _
            Or branch1 = "申" And branch2 = "酉" And branch3 = "戌" Or branch1 = "申" And branch2 = "戌" And branch3 = "酉" Or branch1 = "酉" And branch2 = "申" And branch3 = "戌" Or branch1 = "酉" And branch2 = "戌" And branch3 = "申" Or branch1 = "戌" And branch2 = "申" And branch3 = "酉" Or branch1 = "戌" And branch2 = "酉" And branch3 = "申" Then
            IsDirectionalTriad = True
        Else
            IsDirectionalTriad = False
        End If
    End Function
    ''' <summary>
    ''' Returns the element for a two-branch pair in either order, or an empty string for any other
    ''' pair, including a branch paired with itself.
    ''' </summary>
    Public Function GetPairElement(ByRef branch1 As String, ByRef branch2 As String) As String
        ' Starts empty so that unmatched input falls through to the empty result.
        Dim 返回五行 As String
        返回五行 = ""

        ' Two pairs, 子丑 and 午未, both give 土 (earth), so ("未","午") returns 土.
        If branch1 = "子" And branch2 = "丑" Or branch1 = "午" And branch2 = "未" Or branch1 = "丑" And branch2 = "子" Or branch1 = "未" And branch2 = "午" Then
            返回五行 = "土"
        End If
        ' The pairs tested here are disjoint, so at most one If assigns and their order doesn't
        ' affect the result.
        If branch1 = "辰" And branch2 = "酉" Or branch1 = "酉" And branch2 = "辰" Then
            返回五行 = "金"
        End If
        If branch1 = "巳" And branch2 = "申" Or branch1 = "申" And branch2 = "巳" Then
            返回五行 = "水"
        End If
        If branch1 = "寅" And branch2 = "亥" Or branch1 = "亥" And branch2 = "寅" Then
            返回五行 = "木"
        End If
        If branch1 = "卯" And branch2 = "戌" Or branch1 = "戌" And branch2 = "卯" Then
            返回五行 = "火"
        End If
        ' Callers can check for the empty string to detect that no pair matched.
        GetPairElement = 返回五行
    End Function

    ''' <summary>
    ''' Returns 水, 木, 火 or 金 for the same four sets IsThreeHarmony accepts, in any order, and an
    ''' empty string otherwise. Directional triads such as 寅卯辰 therefore give an empty string.
    ''' </summary>
    Public Function GetTriadElement(ByRef branch1 As String, ByRef branch2 As String, ByRef branch3 As String) As String
        Dim 返回五行 As String
        返回五行 = ""

        ' 子申辰 in any of its six orderings gives 水 (water), for example ("申","辰","子").
        If branch1 = "子" And branch2 = "申" And branch3 = "辰" Or branch1 = "子" And branch2 = "辰" And branch3 = "申" Or branch1 = "申" And branch2 = "子" And branch3 = "辰" Or branch1 = "申" And branch2 = "辰" And branch3 = "子" Or branch1 = "辰" And branch2 = "申" And branch3 = "子" Or branch1 = "辰" And branch2 = "子" And branch3 = "申" Then
            返回五行 = "水"
        End If
        If branch1 = "亥" And branch2 = "卯" And branch3 = "未" Or branch1 = "亥" And branch2 = "未" And branch3 = "卯" Or branch1 = "卯" And branch2 = "亥" And branch3 = "未" Or branch1 = "卯" And branch2 = "未" And branch3 = "亥" Or branch1 = "未" And branch2 = "卯" And branch3 = "亥" Or branch1 = "未" And branch2 = "亥" And branch3 = "卯" Then
            返回五行 = "木"
        End If
        If branch1 = "寅" And branch2 = "午" And branch3 = "戌" Or branch1 = "寅" And branch2 = "戌" And branch3 = "午" Or branch1 = "午" And branch2 = "寅" And branch3 = "戌" Or branch1 = "午" And branch2 = "戌" And branch3 = "寅" Or branch1 = "戌" And branch2 = "午" And branch3 = "寅" Or branch1 = "戌" And branch2 = "寅" And branch3 = "午" Then
            返回五行 = "火"
        End If
        ' The 巳酉丑 set gives 金 (metal). Because the four sets share no branch, only one block can
        ' assign.
        If branch1 = "巳" And branch2 = "酉" And branch3 = "丑" Or branch1 = "巳" And branch2 = "丑" And branch3 = "酉" Or branch1 = "酉" And branch2 = "巳" And branch3 = "丑" Or branch1 = "酉" And branch2 = "丑" And branch3 = "巳" Or branch1 = "丑" And branch2 = "酉" And branch3 = "巳" Or branch1 = "丑" And branch2 = "巳" And branch3 = "酉" Then
            返回五行 = "金"
        End If
        ' The result holds the single matched element, or the initial empty string when no block
        ' matched.
        GetTriadElement = 返回五行
    End Function
End Module
