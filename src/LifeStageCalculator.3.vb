Partial Module LifeStageCalculator
    ''' <summary>
    ''' Returns an element only when the three branches form one seasonal group, in any order. A
    ''' repeated branch or a mixed set gives "", and 土 is never returned. The ByRef arguments are
    ''' only read, never assigned.
    ''' </summary>
    Function GetTripleBranchElement(ByRef string_12 As String, ByRef string_13 As String, ByRef string_14 As String) As String
        '三合
        Dim 字 As String = ""
        ' And binds tighter than Or, so each line is one complete ordering. The six lines cover
        ' every permutation of the three branches.
        If string_12 = "寅" And string_13 = "卯" And string_14 = "辰" Or
           string_12 = "寅" And string_13 = "辰" And string_14 = "卯" Or
           string_12 = "卯" And string_13 = "寅" And string_14 = "辰" Or
           string_12 = "卯" And string_13 = "辰" And string_14 = "寅" Or
           string_12 = "辰" And string_13 = "卯" And string_14 = "寅" Or
           string_12 = "辰" And string_13 = "寅" And string_14 = "卯" Then
            字 = "木"
        End If
        If string_12 = "巳" And string_13 = "午" And string_14 = "未" Or
          string_12 = "巳" And string_13 = "未" And string_14 = "午" Or
          string_12 = "午" And string_13 = "巳" And string_14 = "未" Or
          string_12 = "午" And string_13 = "未" And string_14 = "巳" Or
          string_12 = "未" And string_13 = "巳" And string_14 = "午" Or
          string_12 = "未" And string_13 = "午" And string_14 = "巳" Then
            字 = "火"
        End If
        If string_12 = "申" And string_13 = "酉" And string_14 = "戌" Or
         string_12 = "申" And string_13 = "戌" And string_14 = "酉" Or
         string_12 = "酉" And string_13 = "申" And string_14 = "戌" Or
         string_12 = "酉" And string_13 = "戌" And string_14 = "申" Or
         string_12 = "戌" And string_13 = "酉" And string_14 = "申" Or
         string_12 = "戌" And string_13 = "申" And string_14 = "酉" Then
            字 = "金"
        End If
        If string_12 = "亥" And string_13 = "子" And string_14 = "丑" Or
         string_12 = "亥" And string_13 = "丑" And string_14 = "子" Or
         string_12 = "子" And string_13 = "亥" And string_14 = "丑" Or
         string_12 = "子" And string_13 = "丑" And string_14 = "亥" Or
         string_12 = "丑" And string_13 = "亥" And string_14 = "子" Or
         string_12 = "丑" And string_13 = "子" And string_14 = "亥" Then
            字 = "水"
        End If
        Return 字
    End Function
    ''' <summary>
    ''' Unknown input, such as a full pillar or text with spaces, gives "" rather than an error.
    ''' </summary>
    Function GetStemElement(ByRef string_12 As String) As String
        '五行
        Dim 字 As String = ""
        ' Each element takes two consecutive stems, yang first. The checks are separate Ifs, but
        ' the sets are disjoint, so at most one matches.
        If string_12 = "甲" Or string_12 = "乙" Then
            字 = "木"
        End If
        If string_12 = "丙" Or string_12 = "丁" Then
            字 = "火"
        End If
        If string_12 = "戊" Or string_12 = "己" Then
            字 = "土"
        End If
        If string_12 = "庚" Or string_12 = "辛" Then
            字 = "金"
        End If
        If string_12 = "壬" Or string_12 = "癸" Then
            字 = "水"
        End If
        Return 字
    End Function
    Function GetBranchElement(ByRef string_12 As String) As String
        '地支五行
        Dim 字 As String = ""
        If string_12 = "寅" Or string_12 = "卯" Then
            字 = "木"
        End If
        If string_12 = "巳" Or string_12 = "午" Then
            字 = "火"
        End If

        ' Each of these four earth branches is the last member of one seasonal group in
        ' GetTripleBranchElement.
        If string_12 = "丑" Or string_12 = "辰" Or string_12 = "未" Or string_12 = "戌" Then
            字 = "土"
        End If
        If string_12 = "申" Or string_12 = "酉" Then
            字 = "金"
        End If
        If string_12 = "亥" Or string_12 = "子" Then
            字 = "水"
        End If
        Return 字
    End Function
    ''' <summary>
    ''' Direction matters. 相生 means the first element generates the second, and 相克 means the first
    ''' overcomes the second. Only that direction is listed, so ("金","水") gives 相生 but ("水","金")
    ''' gives "".
    ''' </summary>
    Function GetElementRelation(ByRef string_12 As String, ByRef string_13 As String) As String
        '五行比较
        Dim 字 As String
        ' This check runs first, so any two equal inputs give 比和 before the other tables are
        ' tried. That includes two empty strings from failed lookups.
        If string_12 = string_13 Then
            字 = "比和"
            Return 字
        End If
        If string_12 = "金" And string_13 = "水" Or
        string_12 = "水" And string_13 = "木" Or
        string_12 = "木" And string_13 = "火" Or
        string_12 = "火" And string_13 = "土" Or
        string_12 = "土" And string_13 = "金" Then
            字 = "相生"
            Return 字
        End If
        If string_12 = "金" And string_13 = "木" Or
        string_12 = "水" And string_13 = "火" Or
        string_12 = "木" And string_13 = "土" Or
        string_12 = "火" And string_13 = "金" Or
        string_12 = "土" And string_13 = "水" Then
            字 = "相克"
            Return 字
        End If
        字 = ""
        Return 字
    End Function
    Function GetStemPolarity(ByRef string_12 As String) As String
        '天干阴阳
        Dim 字 As String = ""
        ' Stems alternate yang and yin in cycle order, starting with 甲 as yang.
        If string_12 = "甲" Or string_12 = "丙" Or string_12 = "戊" Or string_12 = "庚" Or string_12 = "壬" Then
            字 = "阳"
        End If
        If string_12 = "乙" Or string_12 = "丁" Or string_12 = "己" Or string_12 = "辛" Or string_12 = "癸" Then
            字 = "阴"
        End If
        Return 字
    End Function
    Function GetBranchPolarity(ByRef string_12 As String) As String
        '地支阴阳
        Dim 字 As String = ""
        ' Branches alternate starting with 子 as yang. A stem and branch of the same polarity is
        ' what GetNayinElement accepts as a pillar.
        If string_12 = "子" Or string_12 = "寅" Or string_12 = "辰" Or string_12 = "午" Or string_12 = "申" Or string_12 = "戌" Then
            字 = "阳"
        End If
        If string_12 = "丑" Or string_12 = "卯" Or string_12 = "巳" Or string_12 = "未" Or string_12 = "酉" Or string_12 = "亥" Then
            字 = "阴"
        End If
        Return 字
    End Function

    ''' <summary>
    ''' Expects a two-character pillar, stem followed by branch. Consecutive pillars of the
    ''' sixty-pillar cycle share a name, so thirty names cover all sixty. A stem and branch of
    ''' different polarity, such as 甲丑, matches nothing and gives "".
    ''' </summary>
    Function GetNayinElement(ByRef string_12 As String) As String
        '纳音五行
        Dim 字 As String = ""
        If string_12 = "甲子" Or string_12 = "乙丑" Then
            字 = "海中金"
        End If
        If string_12 = "丙寅" Or string_12 = "丁卯" Then
            字 = "炉中火"
        End If
        If string_12 = "戊辰" Or string_12 = "己巳" Then
            字 = "大林木"
        End If
        If string_12 = "庚午" Or string_12 = "辛未" Then
            字 = "路旁土"
        End If
        If string_12 = "壬申" Or string_12 = "癸酉" Then
            字 = "剑锋金"
        End If
        If string_12 = "甲戌" Or string_12 = "乙亥" Then
            字 = "山头火"
        End If
        If string_12 = "丙子" Or string_12 = "丁丑" Then
            字 = "涧下水"
        End If
        If string_12 = "戊寅" Or string_12 = "己卯" Then
            字 = "城头土"
        End If
        If string_12 = "庚辰" Or string_12 = "辛巳" Then
            字 = "白蜡金"
        End If
        If string_12 = "壬午" Or string_12 = "癸未" Then
            字 = "杨柳木"
        End If
        If string_12 = "甲申" Or string_12 = "乙酉" Then
            字 = "泉中水"
        End If
        If string_12 = "丙戌" Or string_12 = "丁亥" Then
            字 = "屋上土"
        End If
        If string_12 = "戊子" Or string_12 = "己丑" Then
            字 = "霹雳火"
        End If
        If string_12 = "庚寅" Or string_12 = "辛卯" Then
            字 = "松柏木"
        End If
        If string_12 = "壬辰" Or string_12 = "癸巳" Then
            字 = "长流水"
        End If
        If string_12 = "甲午" Or string_12 = "乙未" Then
            字 = "沙中金"
        End If
        If string_12 = "丙申" Or string_12 = "丁酉" Then
            字 = "山下火"
        End If
        If string_12 = "戊戌" Or string_12 = "己亥" Then
            字 = "平地木"
        End If
        If string_12 = "庚子" Or string_12 = "辛丑" Then
            字 = "壁上土"
        End If
        If string_12 = "壬寅" Or string_12 = "癸卯" Then
            字 = "金箔金"
        End If
        If string_12 = "甲辰" Or string_12 = "乙巳" Then
            字 = "佛灯火"
        End If
        If string_12 = "丙午" Or string_12 = "丁未" Then
            字 = "天河水"
        End If
        If string_12 = "戊申" Or string_12 = "己酉" Then
            字 = "大驿土"
        End If
        If string_12 = "庚戌" Or string_12 = "辛亥" Then
            字 = "钗钏金"
        End If
        If string_12 = "壬子" Or string_12 = "癸丑" Then
            字 = "桑柘木"
        End If
        If string_12 = "甲寅" Or string_12 = "乙卯" Then
            字 = "大溪水"
        End If
        If string_12 = "丙辰" Or string_12 = "丁巳" Then
            字 = "沙中土"
        End If
        If string_12 = "戊午" Or string_12 = "己未" Then
            字 = "天上火"
        End If
        If string_12 = "庚申" Or string_12 = "辛酉" Then
            字 = "石榴木"
        End If
        If string_12 = "壬戌" Or string_12 = "癸亥" Then
            字 = "大海水"
        End If

        Return 字
    End Function
    ''' <summary>
    ''' Must stay in step with GetNayinElement. Each pillar's element here is the last character of
    ''' its nayin name there: 甲子 gives 海中金 there and 金 here. Each element covers twelve pillars.
    ''' </summary>
    Function GetPillarElement(ByRef string_12 As String) As String
        '纳音所属五行
        Dim 字 As String = ""
        If string_12 = "甲子" Or string_12 = "乙丑" Or string_12 = "壬申" Or string_12 = "癸酉" Or string_12 = "庚辰" Or
            string_12 = "辛巳" Or string_12 = "甲午" Or string_12 = "乙未" Or string_12 = "壬寅" Or string_12 = "癸卯" Or
            string_12 = "庚戌" Or string_12 = "辛亥" Then
            字 = "金"
        End If
        If string_12 = "戊辰" Or string_12 = "己巳" Or string_12 = "壬子" Or string_12 = "癸丑" Or string_12 = "壬午" Or
            string_12 = "癸未" Or string_12 = "庚寅" Or string_12 = "辛卯" Or string_12 = "庚申" Or string_12 = "辛酉" Or
            string_12 = "戊戌" Or string_12 = "己亥" Then
            字 = "木"
        End If
        If string_12 = "丙子" Or string_12 = "丁丑" Or string_12 = "甲申" Or string_12 = "乙酉" Or string_12 = "壬辰" Or
            string_12 = "癸巳" Or string_12 = "丙午" Or string_12 = "丁未" Or string_12 = "甲寅" Or string_12 = "乙卯" Or
            string_12 = "壬戌" Or string_12 = "癸亥" Then
            字 = "水"
        End If
        If string_12 = "甲戌" Or string_12 = "乙亥" Or string_12 = "丙寅" Or string_12 = "丁卯" Or string_12 = "戊午" Or
            string_12 = "己未" Or string_12 = "戊子" Or string_12 = "己丑" Or string_12 = "丙申" Or string_12 = "丁酉" Or
            string_12 = "甲辰" Or string_12 = "乙巳" Then
            字 = "火"
        End If
        If string_12 = "丙戌" Or string_12 = "丁亥" Or string_12 = "庚子" Or string_12 = "辛丑" Or string_12 = "戊申" Or
            string_12 = "己酉" Or string_12 = "戊寅" Or string_12 = "己卯" Or string_12 = "丙辰" Or string_12 = "丁巳" Or
            string_12 = "庚午" Or string_12 = "辛未" Then
            字 = "土"
        End If
        Return 字
    End Function

End Module
