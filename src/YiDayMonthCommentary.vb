' Holds shared commentary text and a private set of Boolean flags that ClearFlags resets.
Imports System.Data.sqlclient
Module YiDayMonthCommentary

    Public CommentaryText As String

    Private _flags(10) As Boolean


    Public Sub ClearFlags()
        Dim index As Short
        ' Starts at 1, so element 0 of the eleven flags keeps its value.
        For index = 1 To 10
            _flags(index) = False
        Next index
    End Sub

End Module
