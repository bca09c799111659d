' Stand-in for the System.Data.OleDb types the program uses with the Jet 4.0 provider, which Mono does
' not implement and which exists only on Windows. It takes the place of System.Data's types and hands
' the work to SQLite through Mono.Data.Sqlite: the file named by the connection string's Data Source
' is opened as an SQLite database (it must exist, as with Jet), "?" markers bind by position in the
' order the parameters were added, and the provider and password parts are ignored.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(connectionString As String)
            Dim parts As New Common.DbConnectionStringBuilder()
            parts.ConnectionString = connectionString
            Connection = New SqliteConnection("Data Source=" & CStr(parts("Data Source")) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand

        Public Sub New(sql As String, connection As OleDbConnection)
            command = New SqliteCommand(sql, connection.Connection)
        End Sub

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return command.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return reader.GetValue(index)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class
End Namespace
