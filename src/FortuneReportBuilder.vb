' Declares only module-level fields that the whole program shares: six string value tables, two
' Boolean flag arrays, captions, column headers and label text.
Partial Module FortuneReportBuilder
    Public LastBranch As String
    Public ReportText As String
    Public TertiaryLabel As String
    Public QuaternaryLabel As String
    Private IsInitialized As Boolean
    Public ColumnHeaders(8) As String
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so each value table holds 101 entries, indexed
    ''' 0 through 100.
    ''' </summary>
    Private PrimaryValues(100) As String
    Private SecondaryValues(100) As String
    Private TertiaryValues(100) As String
    Private QuaternaryValues(100) As String
    Private QuinaryValues(100) As String
    Private SenaryValues(100) As String
    ''' <summary>
    ''' Holds 81 entries (0 to 80), the same size as LockedFlags and Captions.
    ''' </summary>
    Private ActiveFlags(80) As Boolean
    Private LockedFlags(80) As Boolean
    Public Captions(80) As String
End Module
