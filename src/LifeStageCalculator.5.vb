' Maps a stem character and a branch character to one of twelve one-character stage labels, and
' returns an empty string for any pair the table does not list. The lookup is one If/ElseIf chain
' with twelve branches, one per label, and each branch tests ten stem-and-branch pairs. Ten stems
' times twelve branches gives 120 pairs, and each pair appears in exactly one branch. Reading down
' the chain, the stems 甲, 丙, 戊, 庚 and 壬 step forward one branch per label, while 乙, 丁, 己, 辛 and 癸
' step backward. 丙 shares every row with 戊, and 丁 shares every row with 己.
Partial Module LifeStageCalculator


    ''' <summary>
    ''' Both arguments are passed ByRef but only read, so the caller's variables are never changed.
    ''' Matching is exact string equality, so a stem or branch with extra characters or spaces
    ''' matches nothing.
    ''' </summary>
    Public Function GetLifeStage2(ByRef G己天干 As String, ByRef Z兑地支 As String) As String
        Dim S十二长生 As String
        ' And binds tighter than Or in VB, so each condition reads as ten (stem And branch) pairs
        ' joined by Or. The non-short-circuit operators evaluate every comparison, which here
        ' costs time but changes no result. Example: 甲 with 亥 matches the first pair and yields 长.
        If G己天干 = "甲" And Z兑地支 = "亥" Or G己天干 = "丙" And Z兑地支 = "寅" Or G己天干 = "戊" And Z兑地支 = "寅" Or G己天干 = "庚" And Z兑地支 = "巳" Or G己天干 = "壬" And Z兑地支 = "申" Or G己天干 = "乙" And Z兑地支 = "午" Or G己天干 = "丁" And Z兑地支 = "酉" Or G己天干 = "己" And Z兑地支 = "酉" Or G己天干 = "辛" And Z兑地支 = "子" Or G己天干 = "癸" And Z兑地支 = "卯" Then
            S十二长生 = "长"
        ElseIf G己天干 = "甲" And Z兑地支 = "子" Or G己天干 = "丙" And Z兑地支 = "卯" Or G己天干 = "戊" And Z兑地支 = "卯" Or G己天干 = "庚" And Z兑地支 = "午" Or G己天干 = "壬" And Z兑地支 = "酉" Or G己天干 = "乙" And Z兑地支 = "巳" Or G己天干 = "丁" And Z兑地支 = "申" Or G己天干 = "己" And Z兑地支 = "申" Or G己天干 = "辛" And Z兑地支 = "亥" Or G己天干 = "癸" And Z兑地支 = "寅" Then
            S十二长生 = "沐"
        ElseIf G己天干 = "甲" And Z兑地支 = "丑" Or G己天干 = "丙" And Z兑地支 = "辰" Or G己天干 = "戊" And Z兑地支 = "辰" Or G己天干 = "庚" And Z兑地支 = "未" Or G己天干 = "壬" And Z兑地支 = "戌" Or G己天干 = "乙" And Z兑地支 = "辰" Or G己天干 = "丁" And Z兑地支 = "未" Or G己天干 = "己" And Z兑地支 = "未" Or G己天干 = "辛" And Z兑地支 = "戌" Or G己天干 = "癸" And Z兑地支 = "丑" Then
            S十二长生 = "冠"
        ElseIf G己天干 = "甲" And Z兑地支 = "寅" Or G己天干 = "丙" And Z兑地支 = "巳" Or G己天干 = "戊" And Z兑地支 = "巳" Or G己天干 = "庚" And Z兑地支 = "申" Or G己天干 = "壬" And Z兑地支 = "亥" Or G己天干 = "乙" And Z兑地支 = "卯" Or G己天干 = "丁" And Z兑地支 = "午" Or G己天干 = "己" And Z兑地支 = "午" Or G己天干 = "辛" And Z兑地支 = "酉" Or G己天干 = "癸" And Z兑地支 = "子" Then
            S十二长生 = "临"
        ElseIf G己天干 = "甲" And Z兑地支 = "卯" Or G己天干 = "丙" And Z兑地支 = "午" Or G己天干 = "戊" And Z兑地支 = "午" Or G己天干 = "庚" And Z兑地支 = "酉" Or G己天干 = "壬" And Z兑地支 = "子" Or G己天干 = "乙" And Z兑地支 = "寅" Or G己天干 = "丁" And Z兑地支 = "巳" Or G己天干 = "己" And Z兑地支 = "巳" Or G己天干 = "辛" And Z兑地支 = "申" Or G己天干 = "癸" And Z兑地支 = "亥" Then
            S十二长生 = "帝"
        ElseIf G己天干 = "甲" And Z兑地支 = "辰" Or G己天干 = "丙" And Z兑地支 = "未" Or G己天干 = "戊" And Z兑地支 = "未" Or G己天干 = "庚" And Z兑地支 = "戌" Or G己天干 = "壬" And Z兑地支 = "丑" Or G己天干 = "乙" And Z兑地支 = "丑" Or G己天干 = "丁" And Z兑地支 = "辰" Or G己天干 = "己" And Z兑地支 = "辰" Or G己天干 = "辛" And Z兑地支 = "未" Or G己天干 = "癸" And Z兑地支 = "戌" Then
            S十二长生 = "衰"
        ElseIf G己天干 = "甲" And Z兑地支 = "巳" Or G己天干 = "丙" And Z兑地支 = "申" Or G己天干 = "戊" And Z兑地支 = "申" Or G己天干 = "庚" And Z兑地支 = "亥" Or G己天干 = "壬" And Z兑地支 = "寅" Or G己天干 = "乙" And Z兑地支 = "子" Or G己天干 = "丁" And Z兑地支 = "卯" Or G己天干 = "己" And Z兑地支 = "卯" Or G己天干 = "辛" And Z兑地支 = "午" Or G己天干 = "癸" And Z兑地支 = "酉" Then
            S十二长生 = "病"
        ElseIf G己天干 = "甲" And Z兑地支 = "午" Or G己天干 = "丙" And Z兑地支 = "酉" Or G己天干 = "戊" And Z兑地支 = "酉" Or G己天干 = "庚" And Z兑地支 = "子" Or G己天干 = "壬" And Z兑地支 = "卯" Or G己天干 = "乙" And Z兑地支 = "亥" Or G己天干 = "丁" And Z兑地支 = "寅" Or G己天干 = "己" And Z兑地支 = "寅" Or G己天干 = "辛" And Z兑地支 = "巳" Or G己天干 = "癸" And Z兑地支 = "申" Then
            S十二长生 = "死"
        ElseIf G己天干 = "甲" And Z兑地支 = "未" Or G己天干 = "丙" And Z兑地支 = "戌" Or G己天干 = "戊" And Z兑地支 = "戌" Or G己天干 = "庚" And Z兑地支 = "丑" Or G己天干 = "壬" And Z兑地支 = "辰" Or G己天干 = "乙" And Z兑地支 = "戌" Or G己天干 = "丁" And Z兑地支 = "丑" Or G己天干 = "己" And Z兑地支 = "丑" Or G己天干 = "辛" And Z兑地支 = "辰" Or G己天干 = "癸" And Z兑地支 = "未" Then
            S十二长生 = "墓"
        ElseIf G己天干 = "甲" And Z兑地支 = "申" Or G己天干 = "丙" And Z兑地支 = "亥" Or G己天干 = "戊" And Z兑地支 = "亥" Or G己天干 = "庚" And Z兑地支 = "寅" Or G己天干 = "壬" And Z兑地支 = "巳" Or G己天干 = "乙" And Z兑地支 = "酉" Or G己天干 = "丁" And Z兑地支 = "子" Or G己天干 = "己" And Z兑地支 = "子" Or G己天干 = "辛" And Z兑地支 = "卯" Or G己天干 = "癸" And Z兑地支 = "午" Then
            S十二长生 = "绝"
        ElseIf G己天干 = "甲" And Z兑地支 = "酉" Or G己天干 = "丙" And Z兑地支 = "子" Or G己天干 = "戊" And Z兑地支 = "子" Or G己天干 = "庚" And Z兑地支 = "卯" Or G己天干 = "壬" And Z兑地支 = "午" Or G己天干 = "乙" And Z兑地支 = "申" Or G己天干 = "丁" And Z兑地支 = "亥" Or G己天干 = "己" And Z兑地支 = "亥" Or G己天干 = "辛" And Z兑地支 = "寅" Or G己天干 = "癸" And Z兑地支 = "巳" Then
            S十二长生 = "胎"
        ElseIf G己天干 = "甲" And Z兑地支 = "戌" Or G己天干 = "丙" And Z兑地支 = "丑" Or G己天干 = "戊" And Z兑地支 = "丑" Or G己天干 = "庚" And Z兑地支 = "辰" Or G己天干 = "壬" And Z兑地支 = "未" Or G己天干 = "乙" And Z兑地支 = "未" Or G己天干 = "丁" And Z兑地支 = "戌" Or G己天干 = "己" And Z兑地支 = "戌" Or G己天干 = "辛" And Z兑地支 = "丑" Or G己天干 = "癸" And Z兑地支 = "辰" Then
            ' For 甲 the twelfth label lands on 戌, the branch just before 亥 where its sequence
            ' began, which closes the cycle of twelve.
            S十二长生 = "养"
        Else
            ' Reached only when the stem is not one of the ten listed stems or the branch is not a
            ' listed branch. This includes Nothing, which VB string equality treats like an empty
            ' string.
            S十二长生 = ""
        End If
        ' Assigning to the function name sets the return value, and the local only carries the
        ' chosen label to this point.
        GetLifeStage2 = S十二长生
    End Function


End Module
