' SCAFFOLD (temporary): declarations only, so that the whole program compiles while the chart core is written.
Public Class BirthData
    Public Shared Hour, BirthHour, short_3, Minute, BirthMinute, short_4 As Short
    Public Shared SolarYear, SolarMonth, SolarDay, SolarHour, SolarMinute As Short
    Public Shared IsPlaceUnknown As Boolean
    Public Shared Longitude, Latitude As String
    Public Shared Sub LoadPlace()
    End Sub
End Class
Module CalendarOptions
    Public IsRegistered, register, bool_0, IsEnabled, IsPresetMode As Boolean
    Public R, G, B As Integer
    Public string_9 As String
    Public Function ShellExecuteA(hwnd As Integer, op As String, file As String, params As String, dir As String, show As Integer) As Integer
    End Function
End Module
Module AppInstances
    Public Function GetMainForm() As My.MyApplication
        Return My.Application
    End Function
    Public Function GetAppHost() As Microsoft.VisualBasic.Devices.Computer
        Return My.Computer
    End Function
End Module
Module KeyStore
    Public KeyText As String
    Public Sub BuildKey(ByRef s As String)
    End Sub
End Module
Module TextTransformer
    Public Function Transform(ByRef s As String) As String
    End Function
End Module
Partial Module BaziChart
    Public CalendarKind, LeapMonthText As String
    Public Function GetYearGanZhi(ByRef y As Short) As String
    End Function
    Public Function GetYearPillar(ByRef y As Short) As String
    End Function
    Public Function GetDayStemBranch(ByRef y As Short) As String
    End Function
    Public Function GetGenderCode(ByRef g As String) As Short
    End Function
    Public Function GetGenderFactor(ByRef g As String) As Short
    End Function
    Public Function GetGenderValue(ByRef g As String) As Short
    End Function
    Public Function GetGanzhiNumber(ByRef g As String) As Short
    End Function
    Public Sub InitializeChart()
    End Sub
    Public Sub PrepareChartData()
    End Sub
    Public Sub ParseBirthInput(ByRef text As String)
    End Sub
    Public Sub BuildPillarConflicts()
    End Sub
    Public Sub BuildLuckConflicts()
    End Sub
    Public Sub m_frmPersonalInfo()
    End Sub
End Module
Partial Module StemBranchRules
    Public StrengthLevels(4) As Boolean
    Public PrimaryCount, SecondaryCount, TertiaryCount As Short
    Public Sub ComputeYearPillarScores()
    End Sub
End Module
Partial Module FourPillarsChart
    Public StemGodFlags(2, 10), BranchGodFlags(3, 10), HiddenGodFlags(10) As Boolean
End Module
Partial Module PillarRelations
    Public Sub ScoreHiddenStems()
    End Sub
End Module
Partial Module BaZiPatternDeterminer
    Public PillarScores(5) As Short
    Public Sub ResetPatternFlags()
    End Sub
    Public Sub smethod_9()
    End Sub
    Public Sub smethod_4()
    End Sub
    Public Sub smethod_5()
    End Sub
End Module
