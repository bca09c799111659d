' Stand-in for the licence-key scheme that BaziChart.VerifyRegistrationKey calls (TextTransformer.
' Transform and KeyStore.BuildKey) and that the first commit does not contain. The scheme is the
' maker's and is not reproduced here: Transform hands the text on unchanged and BuildKey makes no
' key, so KeyText stays empty and VerifyRegistrationKey refuses every key it is given.
Module TextTransformer
    Public Function Transform(ByRef text As String) As String
        Return text
    End Function
End Module

Module KeyStore
    ''' <summary>
    ''' VerifyRegistrationKey compares characters 5 to 12 of this text with the entered key.
    ''' </summary>
    Public KeyText As String

    Public Sub BuildKey(ByRef source As String)
        KeyText = ""
    End Sub
End Module
