' Holds shared chart state (pillar and cycle stems and branches, labels, marks and flags) and a
' set of pairwise tests over single-character stem and branch strings. Each test checks its two
' arguments against a fixed table of character pairs and returns a Boolean;
' GetStemCombinationElement returns an element character instead. Most tests are symmetric, but
' the generating, controlling and compound-set tests depend on argument order. No test writes to
' its ByRef arguments or to the module's fields, so callers can use them in any order alongside
' the shared state.
Partial Module LifeStageCalculator

    Public ColumnLabels(2) As String
    ''' <summary>
    ''' Four rows of three columns each, since VB array bounds are inclusive; PillarBranches has the
    ''' same shape.
    ''' </summary>
    Public PillarStems(3, 2) As String
    Public PillarBranches(3, 2) As String
    ''' <summary>
    ''' Eight rows of three columns, with CycleStemMarks, CycleBranchMarks and CycleFlags each
    ''' holding one entry per row.
    ''' </summary>
    Public CycleStems(7, 2) As String
    Public CycleBranches(7, 2) As String
    Public CycleStemMarks(7) As String
    Public CycleBranchMarks(7) As String
    ''' <summary>
    ''' Ten entries (indices 0 to 9); BranchSet has the same size.
    ''' </summary>
    Public StemSet(9) As String
    Public BranchSet(9) As String
    Public CurrentStem As String
    Public CurrentBranch As String
    Public CurrentElement As String
    Public ColumnFlags(2) As Boolean
    Public BranchGodPresent(3) As Boolean
    Public CycleFlags(7) As Boolean
    Public BranchElementFlags(7) As Boolean

    ''' <summary>
    ''' Symmetric and true for exactly the five pairs that make GetStemCombinationElement return a
    ''' non-empty element, so the two functions must be kept in step.
    ''' </summary>
    Public Function IsStemCombination(ByRef first As String, ByRef second As String) As Boolean
        If (first = "甲" And second = "己") Or (first = "己" And second = "甲") Or (first = "乙" And second = "庚") Or (first = "庚" And second = "乙") Or (first = "丙" And second = "辛") Or (first = "辛" And second = "丙") Or (first = "丁" And second = "壬") Or (first = "壬" And second = "丁") Or (first = "戊" And second = "癸") Or (first = "癸" And second = "戊") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Directional: each test pairs a two-stem group with the next group in the cycle, so ("甲",
    ''' "丙") is true but ("丙", "甲") is false.
    ''' </summary>
    Public Function IsStemGenerating(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "甲" Or first = "乙") And (second = "丙" Or second = "丁")) Or ((first = "丙" Or first = "丁") And (second = "戊" Or second = "己")) Or ((first = "戊" Or first = "己") And (second = "庚" Or second = "辛")) Or ((first = "庚" Or first = "辛") And (second = "壬" Or second = "癸")) Or ((first = "壬" Or first = "癸") And (second = "甲" Or second = "乙")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Directional like IsStemGenerating, but each group is paired with the group two steps ahead:
    ''' ("甲", "戊") is true, ("戊", "甲") is false.
    ''' </summary>
    Public Function IsStemControlling(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "甲" Or first = "乙") And (second = "戊" Or second = "己")) Or ((first = "丙" Or first = "丁") And (second = "庚" Or second = "辛")) Or ((first = "戊" Or first = "己") And (second = "壬" Or second = "癸")) Or ((first = "庚" Or first = "辛") And (second = "甲" Or second = "乙")) Or ((first = "壬" Or first = "癸") And (second = "丙" Or second = "丁")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only for the two different stems within one group, so identical stems such as ("甲",
    ''' "甲") return False.
    ''' </summary>
    Public Function IsSameStemElement(ByRef first As String, ByRef second As String) As Boolean
        If (first = "甲" And second = "乙") Or (first = "乙" And second = "甲") Or (first = "丙" And second = "丁") Or (first = "丁" And second = "丙") Or (first = "戊" And second = "己") Or (first = "己" And second = "戊") Or (first = "庚" And second = "辛") Or (first = "辛" And second = "庚") Or (first = "壬" And second = "癸") Or (first = "癸" And second = "壬") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The result starts as an empty string, so any pair that does not combine returns "". The five
    ''' checks cannot overlap, so at most one of them assigns, e.g. ("己", "甲") gives "土".
    ''' </summary>
    Public Function GetStemCombinationElement(ByRef first As String, ByRef second As String) As String
        GetStemCombinationElement = ""
        If (first = "甲" And second = "己") Or (first = "己" And second = "甲") Then
            GetStemCombinationElement = "土"
        End If
        If (first = "乙" And second = "庚") Or (first = "庚" And second = "乙") Then
            GetStemCombinationElement = "金"
        End If
        If (first = "丙" And second = "辛") Or (first = "辛" And second = "丙") Then
            GetStemCombinationElement = "水"
        End If
        If (first = "丁" And second = "壬") Or (first = "壬" And second = "丁") Then
            GetStemCombinationElement = "木"
        End If
        If (first = "戊" And second = "癸") Or (first = "癸" And second = "戊") Then
            GetStemCombinationElement = "火"
        End If
    End Function

    ''' <summary>
    ''' Symmetric, covering six opposed pairs; identical branches return False.
    ''' </summary>
    Public Function IsBranchClash(ByRef first As String, ByRef second As String) As Boolean
        If (first = "子" And second = "午") Or (first = "午" And second = "子") Or (first = "丑" And second = "未") Or (first = "未" And second = "丑") Or (first = "寅" And second = "申") Or (first = "申" And second = "寅") Or (first = "卯" And second = "酉") Or (first = "酉" And second = "卯") Or (first = "辰" And second = "戌") Or (first = "戌" And second = "辰") Or (first = "巳" And second = "亥") Or (first = "亥" And second = "巳") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsBranchPunishment(ByRef first As String, ByRef second As String) As Boolean
        ' Besides symmetric cross pairs, four branches count against themselves, so ("午", "午") is
        ' True while ("子", "子") is False.
        If (first = "子" And second = "卯") Or (first = "卯" And second = "子") Or (first = "丑" And second = "未") Or (first = "未" And second = "丑") Or (first = "丑" And second = "戌") Or (first = "戌" And second = "丑") Or (first = "未" And second = "戌") Or (first = "戌" And second = "未") Or (first = "巳" And second = "申") Or (first = "申" And second = "巳") Or (first = "巳" And second = "寅") Or (first = "寅" And second = "巳") Or (first = "申" And second = "寅") Or (first = "寅" And second = "申") Or (first = "辰" And second = "辰") Or (first = "午" And second = "午") Or (first = "酉" And second = "酉") Or (first = "亥" And second = "亥") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsBranchHarm(ByRef first As String, ByRef second As String) As Boolean
        If (first = "子" And second = "未") Or (first = "未" And second = "子") Or (first = "丑" And second = "午") Or (first = "午" And second = "丑") Or (first = "寅" And second = "巳") Or (first = "巳" And second = "寅") Or (first = "卯" And second = "辰") Or (first = "辰" And second = "卯") Or (first = "戌" And second = "酉") Or (first = "酉" And second = "戌") Or (first = "申" And second = "亥") Or (first = "亥" And second = "申") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Branches fall into five groups ({子,亥}, {寅,卯}, {午,巳}, {丑,未,辰,戌}, {申,酉}), and this is true
    ''' when the second argument's group follows the first's, e.g. ("亥", "卯") is True but ("卯", "亥")
    ''' is False.
    ''' </summary>
    Public Function IsBranchCompoundSet(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "子" Or first = "亥") And (second = "寅" Or second = "卯")) Or ((first = "寅" Or first = "卯") And (second = "午" Or second = "巳")) Or ((first = "午" Or first = "巳") And (second = "丑" Or second = "未" Or second = "辰" Or second = "戌")) Or ((first = "丑" Or first = "未" Or first = "辰" Or first = "戌") And (second = "酉" Or second = "申")) Or ((first = "申" Or first = "酉") And (second = "子" Or second = "亥")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same five groups as IsBranchCompoundSet, but pairs each group with the one two
    ''' steps further on, e.g. ("子", "巳") and ("戌", "亥") are True.
    ''' </summary>
    Public Function IsBranchCompoundSetReversed(ByRef first As String, ByRef second As String) As Boolean
        If ((first = "子" Or first = "亥") And (second = "午" Or second = "巳")) Or ((first = "寅" Or first = "卯") And (second = "丑" Or second = "未" Or second = "辰" Or second = "戌")) Or ((first = "午" Or first = "巳") And (second = "酉" Or second = "申")) Or ((first = "丑" Or first = "未" Or first = "辰" Or first = "戌") And (second = "子" Or second = "亥")) Or ((first = "申" Or first = "酉") And (second = "寅" Or second = "卯")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Equality here depends entirely on GetBranchElement mapping both branches, so any change to
    ''' that mapping changes this result.
    ''' </summary>
    Public Function IsSameBranchElement(ByRef first As String, ByRef second As String) As Boolean
        If GetBranchElement(first) = GetBranchElement(second) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Symmetric, covering six fixed pairs; no branch pairs with itself.
    ''' </summary>
    Public Function IsBranchSixCombination(ByRef first As String, ByRef second As String) As Boolean
        If (first = "子" And second = "丑") Or (first = "丑" And second = "子") Or (first = "午" And second = "未") Or (first = "未" And second = "午") Or (first = "寅" And second = "亥") Or (first = "亥" And second = "寅") Or (first = "卯" And second = "戌") Or (first = "戌" And second = "卯") Or (first = "辰" And second = "酉") Or (first = "酉" And second = "辰") Or (first = "巳" And second = "申") Or (first = "申" And second = "巳") Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
