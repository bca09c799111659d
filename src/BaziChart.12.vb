' Returns the application's version string cut down to its first three dot-separated parts.
Imports System.Management

Partial Module BaziChart

    Public Function GetMajorMinorBuild() As String
        Dim text2 As String
        Dim array As String() = Split(My.Application.Info.Version.ToString(), ".")
        text2 = array(0) + "." + array(1) + "." + array(2)
        Return text2
    End Function
End Module
