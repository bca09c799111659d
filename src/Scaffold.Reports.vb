' SCAFFOLD (temporary): declarations only, so that the whole program compiles while the report sections are written.
Partial Module BaziChart
    Public Function GetSolarBirthdayReading(ByRef d As Short) As String
    End Function
    Public Sub BuildChongText(ByRef s As String)
    End Sub
    Public Sub BuildShaText(ByRef s As String)
    End Sub
    Public Function GetYearBranchRemark(ByRef a As String, ByRef b As String) As String
    End Function
    Public Function GetMonthBranchRemark(ByRef a As String, ByRef b As String) As String
    End Function
    Public Sub BuildExtraRemarks()
    End Sub
    Public Function GetLifePalaceText(ByRef a As String) As String
    End Function
    Public Sub BuildXunKongText()
    End Sub
    Public Sub BuildDetailedReading()
    End Sub
    Public Function GetStemRelatives() As String
    End Function
    Public Function GetBranchRelatives() As String
    End Function
    Public Function GetGodTable() As String
    End Function
    Public Function GetYearStarText() As String
    End Function
    Public Function GetElementInCharge() As String
    End Function
    Public Sub BuildLifePalaceTrend()
    End Sub
    Public Sub BuildTiesuanText()
    End Sub
    Public Sub BuildSameTimeText()
    End Sub
    Public Sub BuildHolisticNumberText(ByRef n As Short)
    End Sub
    Public Sub BuildYinYangText()
    End Sub
    Public Sub PrepareScaleNumber()
    End Sub
    Public Sub ComputeScaleNumber(ByRef n As Short)
    End Sub
    Public Sub cmdZhell()
    End Sub
End Module
Module SpecialStarReader
    Public Function GetDayStarText(ByRef s As String) As String
    End Function
    Public Function GetMonthStarText(ByRef s As String) As String
    End Function
    Public Function GetHourStarText(ByRef s As String) As String
    End Function
End Module
Module TalentReader
    Public ReadingText As String
    Public Sub BuildReading()
    End Sub
End Module
Module HexagramChart
    Public LegacyNote, LegacyTitle As String
    Public Sub ComputeYearHexagram()
    End Sub
    Public Sub BuildYearHexagramText()
    End Sub
End Module
