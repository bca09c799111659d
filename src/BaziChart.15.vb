Imports System.IO

Partial Module BaziChart

    ''' <summary>
    ''' Runs first in every build. It fills the hidden-stem table that the relation tables read and
    ''' sets CurrentYear to Year(Now), the year whose dates the almanac notes list.
    ''' </summary>
    Public Sub InitializeChart()
        InitHiddenStems()
        CurrentYear = Year(Now)
    End Sub

    ''' <summary>
    ''' 1 for 男 and 0 for 女, the flag the luck-cycle direction compares with the year polarity. Any
    ''' other text gives -1, which matches neither direction.
    ''' </summary>
    Public Function GetGenderCode(ByRef gender As String) As Short
        If gender = "男" Then Return 1
        If gender = "女" Then Return 0
        Return -1
    End Function

    ''' <summary>
    ''' Reads one birth entry: calendar (1 solar, 0 lunar), year, month, day, hour, minute, sex (1
    ''' male, 0 female) and, for a lunar date, the leap-month flag (1 leap, 0 not), separated by
    ''' spaces, optionally after a name and a colon, as in "1 1997 12 2 13 40 1". The values go to
    ''' EnteredCalendarCode, EnteredYear, EnteredMonth, EnteredDay, EnteredHour, EnteredMinute,
    ''' EnteredGenderCode and EnteredLeapMonthCode, and IsBirthInputValid is set only when the whole
    ''' line is well formed. Whether the date and time exist is left to the rebuild that follows,
    ''' which says so.
    ''' </summary>
    Public Sub ParseBirthInput(ByRef text As String)
        IsBirthInputValid = False
        Dim fields() As String = Array.FindAll(Split(Trim(Mid(text, InStrRev(text, ":") + 1))), Function(field) field <> "")
        If fields.Length <> 7 And fields.Length <> 8 Then Exit Sub
        Dim values(7) As Short
        For index As Integer = 0 To fields.Length - 1
            If Not Short.TryParse(fields(index), values(index)) Then Exit Sub
        Next
        ' A lunar date must give the leap-month flag; a solar one may leave it out.
        If values(0) = 0 And fields.Length = 7 Then Exit Sub
        EnteredCalendarCode = values(0)
        EnteredYear = values(1)
        EnteredMonth = values(2)
        EnteredDay = values(3)
        EnteredHour = values(4)
        EnteredMinute = values(5)
        EnteredGenderCode = values(6)
        EnteredLeapMonthCode = values(7)
        IsBirthInputValid = True
    End Sub

    ''' <summary>
    ''' Fills GridTableA with the 反吟 (天克地冲) pillars of the year, month, day and hour pillars,
    ''' columns 1 to 4: row 1 the pillar whose stem overcomes the pillar's stem, row 2 the pillar whose
    ''' stem it overcomes, both on the clashing branch. 甲子 gives 庚午 and 戊午.
    ''' </summary>
    Public Sub BuildPillarConflicts()
        For column As Short = 1 To 4
            GridTableA(1, column) = GetClashPillar(PillarNames(2 * column - 1), PillarNames(2 * column), 6)
            GridTableA(2, column) = GetClashPillar(PillarNames(2 * column - 1), PillarNames(2 * column), 4)
        Next
    End Sub

    ''' <summary>
    ''' The same as BuildPillarConflicts for the eight luck pillars, LuckPillars(0) to (7) in
    ''' GridTableB columns 1 to 8.
    ''' </summary>
    Public Sub BuildLuckConflicts()
        For column As Short = 1 To 8
            GridTableB(1, column) = GetClashPillar(Mid(LuckPillars(column - 1), 1, 1), Mid(LuckPillars(column - 1), 2, 1), 6)
            GridTableB(2, column) = GetClashPillar(Mid(LuckPillars(column - 1), 1, 1), Mid(LuckPillars(column - 1), 2, 1), 4)
        Next
    End Sub

    ''' <summary>
    ''' Counting stemStep stems on gives the same-polarity stem that overcomes (6) or is overcome by
    ''' (4) the stem; six branches on is the clashing branch.
    ''' </summary>
    Private Function GetClashPillar(ByVal stem As String, ByVal branch As String, ByVal stemStep As Short) As String
        Return HeavenlyStems((GetStemIndex(stem) + stemStep - 1) Mod 10 + 1) & EarthlyBranches((GetBranchIndex(branch) + 5) Mod 12 + 1)
    End Function

    ''' <summary>
    ''' Reads the header and closing texts back from Info.txt beside the program, the line that
    ''' frmPersonalInfo writes as "抬头信息：…结尾信息：…". Without the file both texts stay as they are.
    ''' </summary>
    Public Sub m_frmPersonalInfo()
        Dim fileName As String = My.Application.Info.DirectoryPath
        If Strings.Right(fileName, 1) <> "\" Then fileName &= "\"
        fileName &= "Info.txt"
        If Not File.Exists(fileName) Then Exit Sub
        Dim text As String = File.ReadAllText(fileName, System.Text.Encoding.Default).TrimEnd(vbCr, vbLf)
        Dim endPosition As Integer = InStr(text, "结尾信息：")
        If Left(text, 5) = "抬头信息：" And endPosition > 0 Then
            TextE = Mid(text, 6, endPosition - 6)
            TextF = Mid(text, endPosition + 5)
        End If
    End Sub
End Module
