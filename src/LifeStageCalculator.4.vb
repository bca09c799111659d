' Maps a heavenly stem and an earthly branch to a one-character stage label through twelve
' independent If tests, one per label. Stems are handled in five pairs. 丙丁 and 戊己 share the same
' branch column, so 戊 or 己 always yields the same label as 丙 or 丁 for a given branch. For each
' stem pair, the twelve tests cover the twelve branches in cyclic order, one branch per label.
' Input outside these characters falls through to an empty string.
Partial Module LifeStageCalculator
    Public Function GetLifeStage(ByRef sTGZhi As String, ByRef sZhi As String) As String
        ' VB gives And higher precedence than Or, so each "(pair) And branch" term is evaluated as
        ' a unit before the terms are ORed. This first test fixes each pair's starting branch. The
        ' pairs 甲乙, 丙丁, 戊己, 庚辛 and 壬癸 start at 亥, 寅, 寅, 巳 and 申.
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "亥" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "寅" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "寅" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "巳" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "申" Then
            GetLifeStage = "长"
        End If
        ' Each following test moves every pair's branch one step further through 子丑寅卯辰巳午未申酉戌亥. For
        ' example, 甲乙 moves from 亥 to 子 here.
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "子" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "卯" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "卯" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "午" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "酉" Then
            GetLifeStage = "沐"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "丑" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "辰" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "辰" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "未" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "戌" Then
            GetLifeStage = "冠"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "寅" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "巳" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "巳" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "申" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "亥" Then
            GetLifeStage = "临"
        End If
        ' For example, 丙 with 午 matches the second term, so the result is 帝. Every test still
        ' runs, but none of the others matches 丙 with 午.
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "卯" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "午" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "午" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "酉" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "子" Then
            GetLifeStage = "帝"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "辰" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "未" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "未" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "戌" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "丑" Then
            GetLifeStage = "衰"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "巳" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "申" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "申" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "亥" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "寅" Then
            GetLifeStage = "病"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "午" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "酉" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "酉" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "子" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "卯" Then
            GetLifeStage = "死"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "未" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "戌" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "戌" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "丑" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "辰" Then
            GetLifeStage = "墓"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "申" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "亥" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "亥" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "寅" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "巳" Then
            GetLifeStage = "绝"
        End If
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "酉" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "子" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "子" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "卯" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "午" Then
            GetLifeStage = "胎"
        End If
        ' This last step closes the twelve-branch cycle. 甲乙 reaches 戌 here, the branch just before
        ' its starting branch 亥.
        If (sTGZhi = "甲" Or sTGZhi = "乙") And sZhi = "戌" Or (sTGZhi = "丙" Or sTGZhi = "丁") And sZhi = "丑" Or (sTGZhi = "戊" Or sTGZhi = "己") And sZhi = "丑" Or (sTGZhi = "庚" Or sTGZhi = "辛") And sZhi = "辰" Or (sTGZhi = "壬" Or sTGZhi = "癸") And sZhi = "未" Then
            GetLifeStage = "养"
        End If
        ' When no test matches, such as an unknown stem or branch, the function's return variable
        ' is still Nothing. It is set to an empty string here so that callers always receive a
        ' String value.
        If GetLifeStage Is Nothing Then
            GetLifeStage = ""
        End If
    End Function
End Module
