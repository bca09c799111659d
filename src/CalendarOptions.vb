Imports System.IO

Module CalendarOptions
    ''' <summary>
    ''' True only for a copy registered with a key that BaziChart.VerifyRegistrationKey accepts. The
    ''' report, the about box and the menus all read this one flag.
    ''' </summary>
    Public IsRegistered As Boolean
    Public IsEnabled As Boolean
    ''' <summary>
    ''' Set to True while two of the sample charts are built and then given back frmMain's cached
    ''' text, so it is a String: a Boolean would fail on that text. Nothing reads it.
    ''' </summary>
    Public IsPresetMode As String
    ''' <summary>
    ''' The report's background colour as chosen in the colour dialog and saved to the registry.
    ''' </summary>
    Public R, G, B As Integer
    ''' <summary>
    ''' The user's own folder for the working copy of the calendar database, created on first use
    ''' under the application-data folder.
    ''' </summary>
    Public UserDataFolder As String = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Calvedor")).FullName

    ''' <summary>
    ''' Opens a web address or a mailto link with the program the system has for it, as the Windows
    ''' shell call of that name did. The window, verb, parameters, folder and show mode served only
    ''' that call.
    ''' </summary>
    Public Sub ShellExecuteA(ByVal hwnd As Integer, ByVal operation As String, ByVal file As String, ByVal parameters As String, ByVal directory As String, ByVal showCommand As Integer)
        Try
            Process.Start(file)
        Catch ex As System.ComponentModel.Win32Exception
            ' The shell call reports a missing handler only through its return value, which no
            ' caller reads.
        End Try
    End Sub
End Module
