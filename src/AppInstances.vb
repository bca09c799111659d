''' <summary>
''' The application and computer objects of the VB application framework.
''' </summary>
Module AppInstances
    Public Function GetMainForm() As My.MyApplication
        Return My.Application
    End Function
    Public Function GetAppHost() As Microsoft.VisualBasic.Devices.Computer
        Return My.Computer
    End Function
End Module
