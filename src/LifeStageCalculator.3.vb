' Pure lookup functions for Chinese calendar symbols. Each one takes heavenly stems, earthly
' branches or a two-character stem-branch pillar as strings. It returns a Chinese label, or an
' empty string when the input matches none of its cases. Results chain together: for example, two
' outputs of GetStemElement or GetBranchElement can be passed to GetElementRelation to classify
' how they interact. No function keeps state or writes to its ByRef arguments, so calls can be
' made in any order. Within each function the If blocks test disjoint sets, so at most one
' assignment runs and block order does not change the result.
Partial Module LifeStageCalculator
    ''' <summary>
    ''' Returns an element only when the three branches are some ordering of one of four groups: 寅卯辰
    ''' gives 木, 巳午未 gives 火, 申酉戌 gives 金 and 亥子丑 gives 水. Every group lists all six permutations,
    ''' so argument order does not matter. Any other combination returns the empty string, including
    ''' a repeated branch such as 寅寅卯.
    ''' </summary>
    Function GetTripleBranchElement(ByRef firstBranch As String, ByRef secondBranch As String, ByRef thirdBranch As String) As String
        '三合
        Dim 字 As String = ""
        ' VB's And binds tighter than Or, so each line reads as one complete three-way match.
        ' Neither operator short-circuits, so every comparison is evaluated.
        If firstBranch = "寅" And secondBranch = "卯" And thirdBranch = "辰" Or
           firstBranch = "寅" And secondBranch = "辰" And thirdBranch = "卯" Or
           firstBranch = "卯" And secondBranch = "寅" And thirdBranch = "辰" Or
           firstBranch = "卯" And secondBranch = "辰" And thirdBranch = "寅" Or
           firstBranch = "辰" And secondBranch = "卯" And thirdBranch = "寅" Or
           firstBranch = "辰" And secondBranch = "寅" And thirdBranch = "卯" Then
            字 = "木"
        End If
        If firstBranch = "巳" And secondBranch = "午" And thirdBranch = "未" Or
          firstBranch = "巳" And secondBranch = "未" And thirdBranch = "午" Or
          firstBranch = "午" And secondBranch = "巳" And thirdBranch = "未" Or
          firstBranch = "午" And secondBranch = "未" And thirdBranch = "巳" Or
          firstBranch = "未" And secondBranch = "巳" And thirdBranch = "午" Or
          firstBranch = "未" And secondBranch = "午" And thirdBranch = "巳" Then
            字 = "火"
        End If
        If firstBranch = "申" And secondBranch = "酉" And thirdBranch = "戌" Or
         firstBranch = "申" And secondBranch = "戌" And thirdBranch = "酉" Or
         firstBranch = "酉" And secondBranch = "申" And thirdBranch = "戌" Or
         firstBranch = "酉" And secondBranch = "戌" And thirdBranch = "申" Or
         firstBranch = "戌" And secondBranch = "酉" And thirdBranch = "申" Or
         firstBranch = "戌" And secondBranch = "申" And thirdBranch = "酉" Then
            字 = "金"
        End If
        If firstBranch = "亥" And secondBranch = "子" And thirdBranch = "丑" Or
         firstBranch = "亥" And secondBranch = "丑" And thirdBranch = "子" Or
         firstBranch = "子" And secondBranch = "亥" And thirdBranch = "丑" Or
         firstBranch = "子" And secondBranch = "丑" And thirdBranch = "亥" Or
         firstBranch = "丑" And secondBranch = "亥" And thirdBranch = "子" Or
         firstBranch = "丑" And secondBranch = "子" And thirdBranch = "亥" Then
            字 = "水"
        End If
        ' No group yields 土, so this function returns only 木, 火, 金, 水 or the empty string.
        Return 字
    End Function
    ''' <summary>
    ''' Maps the ten stems to elements in consecutive pairs: 甲乙 木, 丙丁 火, 戊己 土, 庚辛 金, 壬癸 水. Anything
    ''' else returns empty, including a whole pillar such as 甲子.
    ''' </summary>
    Function GetStemElement(ByRef stem As String) As String
        '五行
        Dim 字 As String = ""
        If stem = "甲" Or stem = "乙" Then
            字 = "木"
        End If
        If stem = "丙" Or stem = "丁" Then
            字 = "火"
        End If
        If stem = "戊" Or stem = "己" Then
            字 = "土"
        End If
        If stem = "庚" Or stem = "辛" Then
            字 = "金"
        End If
        If stem = "壬" Or stem = "癸" Then
            字 = "水"
        End If
        Return 字
    End Function
    ''' <summary>
    ''' The branch groups are uneven, unlike the stem table: two branches each for 木, 火, 金 and 水,
    ''' and four for 土.
    ''' </summary>
    Function GetBranchElement(ByRef branch As String) As String
        '地支五行
        Dim 字 As String = ""
        If branch = "寅" Or branch = "卯" Then
            字 = "木"
        End If
        If branch = "巳" Or branch = "午" Then
            字 = "火"
        End If

        ' Traced example: 辰 alone gives 土 here, while any triple containing 辰 can only yield 木
        ' from GetTripleBranchElement.
        If branch = "丑" Or branch = "辰" Or branch = "未" Or branch = "戌" Then
            字 = "土"
        End If
        If branch = "申" Or branch = "酉" Then
            字 = "金"
        End If
        If branch = "亥" Or branch = "子" Then
            字 = "水"
        End If
        Return 字
    End Function
    ''' <summary>
    ''' Classifies the relation from the first element to the second, and order matters. (金, 水) is a
    ''' generating step and returns 相生, but (水, 金) matches neither list and returns the empty
    ''' string.
    ''' </summary>
    Function GetElementRelation(ByRef firstElement As String, ByRef secondElement As String) As String
        '五行比较
        Dim 字 As String
        ' Tested first as a plain string comparison, so any two equal inputs return 比和, including
        ' two empty results from the lookups above.
        If firstElement = secondElement Then
            字 = "比和"
            Return 字
        End If
        ' Generating cycle 金→水→木→火→土→金; each line is one step in which the first element produces
        ' the second.
        If firstElement = "金" And secondElement = "水" Or
        firstElement = "水" And secondElement = "木" Or
        firstElement = "木" And secondElement = "火" Or
        firstElement = "火" And secondElement = "土" Or
        firstElement = "土" And secondElement = "金" Then
            字 = "相生"
            Return 字
        End If
        ' Each element overcomes the one two steps ahead of it in the generating cycle: 金 over 木,
        ' 水 over 火, 木 over 土, 火 over 金, 土 over 水.
        If firstElement = "金" And secondElement = "木" Or
        firstElement = "水" And secondElement = "火" Or
        firstElement = "木" And secondElement = "土" Or
        firstElement = "火" And secondElement = "金" Or
        firstElement = "土" And secondElement = "水" Then
            字 = "相克"
            Return 字
        End If
        字 = ""
        Return 字
    End Function
    ''' <summary>
    ''' 甲丙戊庚壬 (first, third, fifth, seventh and ninth stems) are 阳 and the other five are 阴. For
    ''' example, 戊 gives 阳 and 己 gives 阴.
    ''' </summary>
    Function GetStemPolarity(ByRef stem As String) As String
        '天干阴阳
        Dim 字 As String = ""
        If stem = "甲" Or stem = "丙" Or stem = "戊" Or stem = "庚" Or stem = "壬" Then
            字 = "阳"
        End If
        If stem = "乙" Or stem = "丁" Or stem = "己" Or stem = "辛" Or stem = "癸" Then
            字 = "阴"
        End If
        Return 字
    End Function
    ''' <summary>
    ''' Alternates through the twelve branches starting with 子 as 阳, giving six of each. The pillars
    ''' in GetNayinElement pair matching polarities, e.g. 甲子 is 阳/阳 and 乙丑 is 阴/阴.
    ''' </summary>
    Function GetBranchPolarity(ByRef branch As String) As String
        '地支阴阳
        Dim 字 As String = ""
        If branch = "子" Or branch = "寅" Or branch = "辰" Or branch = "午" Or branch = "申" Or branch = "戌" Then
            字 = "阳"
        End If
        If branch = "丑" Or branch = "卯" Or branch = "巳" Or branch = "未" Or branch = "酉" Or branch = "亥" Then
            字 = "阴"
        End If
        Return 字
    End Function

    ''' <summary>
    ''' Maps a two-character stem-then-branch pillar to its three-character 纳音 name. Each of the
    ''' thirty blocks covers two consecutive pillars, a 阳 one followed by the next 阴 one, giving
    ''' sixty pillars in all. Empty is returned for single characters, reversed order such as 子甲, or
    ''' a stem and branch of mismatched polarity such as 甲丑.
    ''' </summary>
    Function GetNayinElement(ByRef pillar As String) As String
        '纳音五行
        Dim 字 As String = ""
        If pillar = "甲子" Or pillar = "乙丑" Then
            字 = "海中金"
        End If
        If pillar = "丙寅" Or pillar = "丁卯" Then
            字 = "炉中火"
        End If
        If pillar = "戊辰" Or pillar = "己巳" Then
            字 = "大林木"
        End If
        If pillar = "庚午" Or pillar = "辛未" Then
            字 = "路旁土"
        End If
        If pillar = "壬申" Or pillar = "癸酉" Then
            字 = "剑锋金"
        End If
        If pillar = "甲戌" Or pillar = "乙亥" Then
            字 = "山头火"
        End If
        If pillar = "丙子" Or pillar = "丁丑" Then
            字 = "涧下水"
        End If
        If pillar = "戊寅" Or pillar = "己卯" Then
            字 = "城头土"
        End If
        If pillar = "庚辰" Or pillar = "辛巳" Then
            字 = "白蜡金"
        End If
        If pillar = "壬午" Or pillar = "癸未" Then
            字 = "杨柳木"
        End If
        If pillar = "甲申" Or pillar = "乙酉" Then
            字 = "泉中水"
        End If
        If pillar = "丙戌" Or pillar = "丁亥" Then
            字 = "屋上土"
        End If
        If pillar = "戊子" Or pillar = "己丑" Then
            字 = "霹雳火"
        End If
        If pillar = "庚寅" Or pillar = "辛卯" Then
            字 = "松柏木"
        End If
        If pillar = "壬辰" Or pillar = "癸巳" Then
            字 = "长流水"
        End If
        If pillar = "甲午" Or pillar = "乙未" Then
            字 = "沙中金"
        End If
        If pillar = "丙申" Or pillar = "丁酉" Then
            字 = "山下火"
        End If
        If pillar = "戊戌" Or pillar = "己亥" Then
            字 = "平地木"
        End If
        If pillar = "庚子" Or pillar = "辛丑" Then
            字 = "壁上土"
        End If
        If pillar = "壬寅" Or pillar = "癸卯" Then
            字 = "金箔金"
        End If
        If pillar = "甲辰" Or pillar = "乙巳" Then
            字 = "佛灯火"
        End If
        If pillar = "丙午" Or pillar = "丁未" Then
            字 = "天河水"
        End If
        If pillar = "戊申" Or pillar = "己酉" Then
            字 = "大驿土"
        End If
        If pillar = "庚戌" Or pillar = "辛亥" Then
            字 = "钗钏金"
        End If
        If pillar = "壬子" Or pillar = "癸丑" Then
            字 = "桑柘木"
        End If
        If pillar = "甲寅" Or pillar = "乙卯" Then
            字 = "大溪水"
        End If
        If pillar = "丙辰" Or pillar = "丁巳" Then
            字 = "沙中土"
        End If
        If pillar = "戊午" Or pillar = "己未" Then
            字 = "天上火"
        End If
        If pillar = "庚申" Or pillar = "辛酉" Then
            字 = "石榴木"
        End If
        If pillar = "壬戌" Or pillar = "癸亥" Then
            字 = "大海水"
        End If

        Return 字
    End Function
    ''' <summary>
    ''' Returns only the element part of the 纳音, grouped as five blocks of twelve pillars. For
    ''' example, 甲子 is 海中金 there and 金 here, and 戊子 is 霹雳火 there and 火 here. The value is not
    ''' derived from GetNayinElement, so an edit to either table must be mirrored in the other.
    ''' </summary>
    Function GetPillarElement(ByRef pillar As String) As String
        '纳音所属五行
        Dim 字 As String = ""
        If pillar = "甲子" Or pillar = "乙丑" Or pillar = "壬申" Or pillar = "癸酉" Or pillar = "庚辰" Or
            pillar = "辛巳" Or pillar = "甲午" Or pillar = "乙未" Or pillar = "壬寅" Or pillar = "癸卯" Or
            pillar = "庚戌" Or pillar = "辛亥" Then
            字 = "金"
        End If
        If pillar = "戊辰" Or pillar = "己巳" Or pillar = "壬子" Or pillar = "癸丑" Or pillar = "壬午" Or
            pillar = "癸未" Or pillar = "庚寅" Or pillar = "辛卯" Or pillar = "庚申" Or pillar = "辛酉" Or
            pillar = "戊戌" Or pillar = "己亥" Then
            字 = "木"
        End If
        If pillar = "丙子" Or pillar = "丁丑" Or pillar = "甲申" Or pillar = "乙酉" Or pillar = "壬辰" Or
            pillar = "癸巳" Or pillar = "丙午" Or pillar = "丁未" Or pillar = "甲寅" Or pillar = "乙卯" Or
            pillar = "壬戌" Or pillar = "癸亥" Then
            字 = "水"
        End If
        If pillar = "甲戌" Or pillar = "乙亥" Or pillar = "丙寅" Or pillar = "丁卯" Or pillar = "戊午" Or
            pillar = "己未" Or pillar = "戊子" Or pillar = "己丑" Or pillar = "丙申" Or pillar = "丁酉" Or
            pillar = "甲辰" Or pillar = "乙巳" Then
            字 = "火"
        End If
        If pillar = "丙戌" Or pillar = "丁亥" Or pillar = "庚子" Or pillar = "辛丑" Or pillar = "戊申" Or
            pillar = "己酉" Or pillar = "戊寅" Or pillar = "己卯" Or pillar = "丙辰" Or pillar = "丁巳" Or
            pillar = "庚午" Or pillar = "辛未" Then
            字 = "土"
        End If
        ' A pillar outside all five lists falls through every block and returns the empty string.
        Return 字
    End Function

End Module
