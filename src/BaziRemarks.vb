' Holds shared state for the BaziRemarks module: two public strings, plus two private Short fields
' and a Boolean flag.
Imports Microsoft.Win32, System.IO, System.Data.SqlClient, System.Threading
Imports System.Management
Imports System.Drawing.Printing

Partial Module BaziRemarks

    ''' <summary>
    ''' Being Public module fields, these strings can be read or replaced from anywhere in the
    ''' project.
    ''' </summary>
    Public SecondaryText As String, PrimaryText As String
    Private FirstShortValue As Short
    Private IsActive As Boolean
    Private SecondShortValue As Short
End Module
