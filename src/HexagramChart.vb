''' <summary>
''' 终身卦 by the 梅花易数 count of the birth: the year number (branch 子=1 … 亥=12, or stem 甲=1 … 癸=10)
''' plus the lunar month and day gives the upper trigram, that sum plus the hour branch number the
''' lower trigram and the moving line (trigrams in the 先天 order 乾1 兑2 离3 震4 巽5 坎6 艮7 坤8).
''' LegacyNote holds the reading counted from the year branch, LegacyTitle the one counted from the
''' year stem.
''' </summary>
Module HexagramChart
    Public LegacyNote, LegacyTitle As String
    Private BranchSum, StemSum, HourNumber As Short

    ''' <summary>
    ''' Names by upper trigram, then lower trigram, both in the 先天 order.
    ''' </summary>
    Private ReadOnly HexagramNames() As String = {
        "乾为天", "天泽履", "天火同人", "天雷无妄", "天风姤", "天水讼", "天山遁", "天地否",
        "泽天夬", "兑为泽", "泽火革", "泽雷随", "泽风大过", "泽水困", "泽山咸", "泽地萃",
        "火天大有", "火泽睽", "离为火", "火雷噬嗑", "火风鼎", "火水未济", "火山旅", "火地晋",
        "雷天大壮", "雷泽归妹", "雷火丰", "震为雷", "雷风恒", "雷水解", "雷山小过", "雷地豫",
        "风天小畜", "风泽中孚", "风火家人", "风雷益", "巽为风", "风水涣", "风山渐", "风地观",
        "水天需", "水泽节", "水火既济", "水雷屯", "水风井", "坎为水", "水山蹇", "水地比",
        "山天大畜", "山泽损", "山火贲", "山雷颐", "山风蛊", "山水蒙", "艮为山", "山地剥",
        "地天泰", "地泽临", "地火明夷", "地雷复", "地风升", "地水师", "地山谦", "坤为地"}

    Public Sub ComputeYearHexagram()
        BranchSum = BaziChart.GetBranchIndex(BaziChart.PillarNames(2)) + BaziChart.LunarBirthMonth + BaziChart.LunarBirthDay
        StemSum = BaziChart.GetStemIndex(BaziChart.PillarNames(1)) + BaziChart.LunarBirthMonth + BaziChart.LunarBirthDay
        HourNumber = BaziChart.GetBranchIndex(BaziChart.PillarNames(8))
    End Sub

    Public Sub BuildYearHexagramText()
        LegacyNote = "终身卦（以年支数起）：" & DescribeHexagram(BranchSum)
        LegacyTitle = "终身卦（以年干数起）：" & DescribeHexagram(StemSum)
    End Sub

    ''' <summary>
    ''' A trigram's lines from the bottom are the bits of 8 − n, bottom line first (乾 111, 震 100,
    ''' 坤 000), so the moving line flips bit 4, 2 or 1 of the trigram it falls in.
    ''' </summary>
    Private Function DescribeHexagram(ByVal upperSum As Short) As String
        Dim upper As Integer = (upperSum - 1) Mod 8 + 1
        Dim lower As Integer = (upperSum + HourNumber - 1) Mod 8 + 1
        Dim movingLine As Integer = (upperSum + HourNumber - 1) Mod 6 + 1
        Dim changedUpper As Integer = upper
        Dim changedLower As Integer = lower
        If movingLine <= 3 Then
            changedLower = 8 - ((8 - lower) Xor (8 >> movingLine))
        Else
            changedUpper = 8 - ((8 - upper) Xor (8 >> (movingLine - 3)))
        End If
        Return "本卦" & HexagramNames((upper - 1) * 8 + lower - 1) & "，" & BaziChart.ChineseDigits(movingLine) & "爻动，变卦" & HexagramNames((changedUpper - 1) * 8 + changedLower - 1) & "。"
    End Function
End Module
