' Holds shared module-level state; every field except the Short counter is public.
Partial Module CareerReportBuilder
    Public PrimaryText As String
    Public SecondaryText As String
    ''' <summary>
    ''' Upper bound 12 gives thirteen slots, indexed 0 through 12.
    ''' </summary>
    Public Entries(12) As String
    Public IsActive As Boolean
    Public TertiaryText As String
    Private _retryCount As Short
End Module
